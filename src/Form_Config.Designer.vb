<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Config
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Config))
        Me.Button_Confirm = New System.Windows.Forms.Button
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.ListBox_MP3dir = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button_Playlist_Close = New System.Windows.Forms.Button
        Me.Button_Delete_Playlist = New System.Windows.Forms.Button
        Me.Button_Add_Files = New System.Windows.Forms.Button
        Me.Button_Create_Playlist = New System.Windows.Forms.Button
        Me.ComboBox_Playlist = New System.Windows.Forms.ComboBox
        Me.Button_Del_Dir = New System.Windows.Forms.Button
        Me.Button_Add_Dir = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton_Shuffle_All = New System.Windows.Forms.RadioButton
        Me.RadioButton_Shuffle_Startup = New System.Windows.Forms.RadioButton
        Me.Timer_POSCFG = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog_Dir = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox_PlayerSize = New System.Windows.Forms.ComboBox
        Me.CheckBox_Taskbar = New System.Windows.Forms.CheckBox
        Me.CheckBox_onTop = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog_Music = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CheckBox_subdir = New System.Windows.Forms.CheckBox
        Me.CheckBox_rescan = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox_Cover_Time = New System.Windows.Forms.ComboBox
        Me.RadioButton_PosBR = New System.Windows.Forms.RadioButton
        Me.RadioButton_PosBL = New System.Windows.Forms.RadioButton
        Me.RadioButton_PosTR = New System.Windows.Forms.RadioButton
        Me.RadioButton_PosTL = New System.Windows.Forms.RadioButton
        Me.CheckBox_Cover = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label_Color_Cover = New System.Windows.Forms.Label
        Me.Label_Color_Menu = New System.Windows.Forms.Label
        Me.Label_Color_Player = New System.Windows.Forms.Label
        Me.Button_Color_Cover = New System.Windows.Forms.Button
        Me.Button_Color_Menu = New System.Windows.Forms.Button
        Me.Button_Color_Player = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox_Menu = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox_Cover = New System.Windows.Forms.PictureBox
        Me.PictureBox_Main = New System.Windows.Forms.PictureBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Button_Apply_Skin = New System.Windows.Forms.Button
        Me.ComboBox_Skins = New System.Windows.Forms.ComboBox
        Me.IMG_Close = New System.Windows.Forms.PictureBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox_Menu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Cover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Confirm
        '
        Me.Button_Confirm.BackColor = System.Drawing.Color.Transparent
        Me.Button_Confirm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Confirm.ForeColor = System.Drawing.Color.Black
        Me.Button_Confirm.Location = New System.Drawing.Point(410, 120)
        Me.Button_Confirm.Name = "Button_Confirm"
        Me.Button_Confirm.Size = New System.Drawing.Size(69, 23)
        Me.Button_Confirm.TabIndex = 0
        Me.Button_Confirm.Text = "Confirm"
        Me.Button_Confirm.UseVisualStyleBackColor = False
        '
        'Button_Cancel
        '
        Me.Button_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.Button_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Cancel.ForeColor = System.Drawing.Color.Black
        Me.Button_Cancel.Location = New System.Drawing.Point(505, 120)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(69, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = False
        '
        'ListBox_MP3dir
        '
        Me.ListBox_MP3dir.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListBox_MP3dir.ForeColor = System.Drawing.Color.Black
        Me.ListBox_MP3dir.FormattingEnabled = True
        Me.ListBox_MP3dir.Location = New System.Drawing.Point(6, 40)
        Me.ListBox_MP3dir.Name = "ListBox_MP3dir"
        Me.ListBox_MP3dir.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox_MP3dir.Size = New System.Drawing.Size(456, 173)
        Me.ListBox_MP3dir.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button_Playlist_Close)
        Me.GroupBox1.Controls.Add(Me.Button_Delete_Playlist)
        Me.GroupBox1.Controls.Add(Me.Button_Add_Files)
        Me.GroupBox1.Controls.Add(Me.Button_Create_Playlist)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Playlist)
        Me.GroupBox1.Controls.Add(Me.Button_Del_Dir)
        Me.GroupBox1.Controls.Add(Me.Button_Add_Dir)
        Me.GroupBox1.Controls.Add(Me.ListBox_MP3dir)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(575, 221)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Button_Playlist_Close
        '
        Me.Button_Playlist_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Playlist_Close.Location = New System.Drawing.Point(468, 190)
        Me.Button_Playlist_Close.Name = "Button_Playlist_Close"
        Me.Button_Playlist_Close.Size = New System.Drawing.Size(101, 23)
        Me.Button_Playlist_Close.TabIndex = 13
        Me.Button_Playlist_Close.Text = "Close"
        Me.Button_Playlist_Close.UseVisualStyleBackColor = True
        '
        'Button_Delete_Playlist
        '
        Me.Button_Delete_Playlist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Delete_Playlist.ForeColor = System.Drawing.Color.Black
        Me.Button_Delete_Playlist.Location = New System.Drawing.Point(411, 14)
        Me.Button_Delete_Playlist.Name = "Button_Delete_Playlist"
        Me.Button_Delete_Playlist.Size = New System.Drawing.Size(51, 23)
        Me.Button_Delete_Playlist.TabIndex = 12
        Me.Button_Delete_Playlist.Text = "Delete"
        Me.Button_Delete_Playlist.UseVisualStyleBackColor = True
        '
        'Button_Add_Files
        '
        Me.Button_Add_Files.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Add_Files.Location = New System.Drawing.Point(468, 69)
        Me.Button_Add_Files.Name = "Button_Add_Files"
        Me.Button_Add_Files.Size = New System.Drawing.Size(101, 23)
        Me.Button_Add_Files.TabIndex = 11
        Me.Button_Add_Files.Text = "Add files"
        Me.Button_Add_Files.UseVisualStyleBackColor = True
        '
        'Button_Create_Playlist
        '
        Me.Button_Create_Playlist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Create_Playlist.ForeColor = System.Drawing.Color.Black
        Me.Button_Create_Playlist.Location = New System.Drawing.Point(354, 14)
        Me.Button_Create_Playlist.Name = "Button_Create_Playlist"
        Me.Button_Create_Playlist.Size = New System.Drawing.Size(51, 23)
        Me.Button_Create_Playlist.TabIndex = 10
        Me.Button_Create_Playlist.Text = "Create"
        Me.Button_Create_Playlist.UseVisualStyleBackColor = True
        '
        'ComboBox_Playlist
        '
        Me.ComboBox_Playlist.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox_Playlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Playlist.FormattingEnabled = True
        Me.ComboBox_Playlist.Location = New System.Drawing.Point(58, 15)
        Me.ComboBox_Playlist.Name = "ComboBox_Playlist"
        Me.ComboBox_Playlist.Size = New System.Drawing.Size(290, 21)
        Me.ComboBox_Playlist.TabIndex = 7
        '
        'Button_Del_Dir
        '
        Me.Button_Del_Dir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Del_Dir.Location = New System.Drawing.Point(468, 117)
        Me.Button_Del_Dir.Name = "Button_Del_Dir"
        Me.Button_Del_Dir.Size = New System.Drawing.Size(101, 23)
        Me.Button_Del_Dir.TabIndex = 4
        Me.Button_Del_Dir.Text = "Remove selected"
        Me.Button_Del_Dir.UseVisualStyleBackColor = True
        '
        'Button_Add_Dir
        '
        Me.Button_Add_Dir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Add_Dir.Location = New System.Drawing.Point(468, 40)
        Me.Button_Add_Dir.Name = "Button_Add_Dir"
        Me.Button_Add_Dir.Size = New System.Drawing.Size(101, 23)
        Me.Button_Add_Dir.TabIndex = 3
        Me.Button_Add_Dir.Text = "Add directory"
        Me.Button_Add_Dir.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Playlist"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.RadioButton_Shuffle_All)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Shuffle_Startup)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(6, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(181, 71)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Play options"
        '
        'RadioButton_Shuffle_All
        '
        Me.RadioButton_Shuffle_All.AutoSize = True
        Me.RadioButton_Shuffle_All.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_Shuffle_All.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton_Shuffle_All.Name = "RadioButton_Shuffle_All"
        Me.RadioButton_Shuffle_All.Size = New System.Drawing.Size(167, 17)
        Me.RadioButton_Shuffle_All.TabIndex = 7
        Me.RadioButton_Shuffle_All.Text = "shuffle after all music is played"
        Me.RadioButton_Shuffle_All.UseVisualStyleBackColor = False
        '
        'RadioButton_Shuffle_Startup
        '
        Me.RadioButton_Shuffle_Startup.AutoSize = True
        Me.RadioButton_Shuffle_Startup.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_Shuffle_Startup.Checked = True
        Me.RadioButton_Shuffle_Startup.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton_Shuffle_Startup.Name = "RadioButton_Shuffle_Startup"
        Me.RadioButton_Shuffle_Startup.Size = New System.Drawing.Size(133, 17)
        Me.RadioButton_Shuffle_Startup.TabIndex = 6
        Me.RadioButton_Shuffle_Startup.TabStop = True
        Me.RadioButton_Shuffle_Startup.Text = "shuffle music at startup"
        Me.RadioButton_Shuffle_Startup.UseVisualStyleBackColor = False
        '
        'Timer_POSCFG
        '
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.ComboBox_PlayerSize)
        Me.GroupBox3.Controls.Add(Me.CheckBox_Taskbar)
        Me.GroupBox3.Controls.Add(Me.CheckBox_onTop)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(401, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(181, 100)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Various"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "player size:"
        '
        'ComboBox_PlayerSize
        '
        Me.ComboBox_PlayerSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PlayerSize.FormattingEnabled = True
        Me.ComboBox_PlayerSize.Items.AddRange(New Object() {"Mini", "Normal", "Enlarged"})
        Me.ComboBox_PlayerSize.Location = New System.Drawing.Point(68, 70)
        Me.ComboBox_PlayerSize.Name = "ComboBox_PlayerSize"
        Me.ComboBox_PlayerSize.Size = New System.Drawing.Size(107, 21)
        Me.ComboBox_PlayerSize.TabIndex = 15
        '
        'CheckBox_Taskbar
        '
        Me.CheckBox_Taskbar.AutoSize = True
        Me.CheckBox_Taskbar.Checked = True
        Me.CheckBox_Taskbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Taskbar.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Taskbar.Name = "CheckBox_Taskbar"
        Me.CheckBox_Taskbar.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox_Taskbar.TabIndex = 7
        Me.CheckBox_Taskbar.Text = "show in taskbar"
        Me.CheckBox_Taskbar.UseVisualStyleBackColor = True
        '
        'CheckBox_onTop
        '
        Me.CheckBox_onTop.AutoSize = True
        Me.CheckBox_onTop.Checked = True
        Me.CheckBox_onTop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_onTop.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_onTop.Name = "CheckBox_onTop"
        Me.CheckBox_onTop.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox_onTop.TabIndex = 6
        Me.CheckBox_onTop.Text = "always on top"
        Me.CheckBox_onTop.UseVisualStyleBackColor = True
        '
        'OpenFileDialog_Music
        '
        Me.OpenFileDialog_Music.FileName = "OpenFileDialog1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(593, 260)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Gold
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.ForeColor = System.Drawing.Color.Black
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(585, 234)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Playlist management"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Gold
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Button_Confirm)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.Button_Cancel)
        Me.TabPage2.ForeColor = System.Drawing.Color.Black
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(585, 234)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Program options"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.CheckBox_subdir)
        Me.GroupBox4.Controls.Add(Me.CheckBox_rescan)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(6, 84)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(181, 66)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Playlist"
        '
        'CheckBox_subdir
        '
        Me.CheckBox_subdir.AutoSize = True
        Me.CheckBox_subdir.Checked = True
        Me.CheckBox_subdir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_subdir.Location = New System.Drawing.Point(6, 17)
        Me.CheckBox_subdir.Name = "CheckBox_subdir"
        Me.CheckBox_subdir.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox_subdir.TabIndex = 5
        Me.CheckBox_subdir.Text = "also scan subdirectories"
        Me.CheckBox_subdir.UseVisualStyleBackColor = True
        '
        'CheckBox_rescan
        '
        Me.CheckBox_rescan.AutoSize = True
        Me.CheckBox_rescan.Location = New System.Drawing.Point(6, 36)
        Me.CheckBox_rescan.Name = "CheckBox_rescan"
        Me.CheckBox_rescan.Size = New System.Drawing.Size(156, 17)
        Me.CheckBox_rescan.TabIndex = 6
        Me.CheckBox_rescan.Text = "rescan directories at startup"
        Me.CheckBox_rescan.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.ComboBox_Cover_Time)
        Me.GroupBox5.Controls.Add(Me.RadioButton_PosBR)
        Me.GroupBox5.Controls.Add(Me.RadioButton_PosBL)
        Me.GroupBox5.Controls.Add(Me.RadioButton_PosTR)
        Me.GroupBox5.Controls.Add(Me.RadioButton_PosTL)
        Me.GroupBox5.Controls.Add(Me.CheckBox_Cover)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(200, 11)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(195, 139)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Album cover"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(138, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "seconds"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "show cover for:"
        '
        'ComboBox_Cover_Time
        '
        Me.ComboBox_Cover_Time.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Cover_Time.FormattingEnabled = True
        Me.ComboBox_Cover_Time.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        Me.ComboBox_Cover_Time.Location = New System.Drawing.Point(90, 100)
        Me.ComboBox_Cover_Time.Name = "ComboBox_Cover_Time"
        Me.ComboBox_Cover_Time.Size = New System.Drawing.Size(45, 21)
        Me.ComboBox_Cover_Time.TabIndex = 12
        '
        'RadioButton_PosBR
        '
        Me.RadioButton_PosBR.AutoSize = True
        Me.RadioButton_PosBR.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_PosBR.Checked = True
        Me.RadioButton_PosBR.Location = New System.Drawing.Point(97, 69)
        Me.RadioButton_PosBR.Name = "RadioButton_PosBR"
        Me.RadioButton_PosBR.Size = New System.Drawing.Size(80, 17)
        Me.RadioButton_PosBR.TabIndex = 11
        Me.RadioButton_PosBR.TabStop = True
        Me.RadioButton_PosBR.Text = "bottom right"
        Me.RadioButton_PosBR.UseVisualStyleBackColor = False
        '
        'RadioButton_PosBL
        '
        Me.RadioButton_PosBL.AutoSize = True
        Me.RadioButton_PosBL.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_PosBL.Location = New System.Drawing.Point(6, 69)
        Me.RadioButton_PosBL.Name = "RadioButton_PosBL"
        Me.RadioButton_PosBL.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton_PosBL.TabIndex = 10
        Me.RadioButton_PosBL.Text = "bottom left"
        Me.RadioButton_PosBL.UseVisualStyleBackColor = False
        '
        'RadioButton_PosTR
        '
        Me.RadioButton_PosTR.AutoSize = True
        Me.RadioButton_PosTR.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_PosTR.Location = New System.Drawing.Point(97, 46)
        Me.RadioButton_PosTR.Name = "RadioButton_PosTR"
        Me.RadioButton_PosTR.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton_PosTR.TabIndex = 9
        Me.RadioButton_PosTR.Text = "top right"
        Me.RadioButton_PosTR.UseVisualStyleBackColor = False
        '
        'RadioButton_PosTL
        '
        Me.RadioButton_PosTL.AutoSize = True
        Me.RadioButton_PosTL.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_PosTL.Location = New System.Drawing.Point(6, 46)
        Me.RadioButton_PosTL.Name = "RadioButton_PosTL"
        Me.RadioButton_PosTL.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton_PosTL.TabIndex = 8
        Me.RadioButton_PosTL.Text = "top left"
        Me.RadioButton_PosTL.UseVisualStyleBackColor = False
        '
        'CheckBox_Cover
        '
        Me.CheckBox_Cover.AutoSize = True
        Me.CheckBox_Cover.Checked = True
        Me.CheckBox_Cover.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Cover.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Cover.Name = "CheckBox_Cover"
        Me.CheckBox_Cover.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox_Cover.TabIndex = 7
        Me.CheckBox_Cover.Text = "show cover"
        Me.CheckBox_Cover.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Gold
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.ForeColor = System.Drawing.Color.Black
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(585, 234)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Layout"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label_Color_Cover)
        Me.GroupBox8.Controls.Add(Me.Label_Color_Menu)
        Me.GroupBox8.Controls.Add(Me.Label_Color_Player)
        Me.GroupBox8.Controls.Add(Me.Button_Color_Cover)
        Me.GroupBox8.Controls.Add(Me.Button_Color_Menu)
        Me.GroupBox8.Controls.Add(Me.Button_Color_Player)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(7, 55)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(254, 125)
        Me.GroupBox8.TabIndex = 20
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Text color"
        '
        'Label_Color_Cover
        '
        Me.Label_Color_Cover.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_Color_Cover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_Cover.Location = New System.Drawing.Point(96, 91)
        Me.Label_Color_Cover.Name = "Label_Color_Cover"
        Me.Label_Color_Cover.Size = New System.Drawing.Size(149, 15)
        Me.Label_Color_Cover.TabIndex = 27
        Me.Label_Color_Cover.Text = "Test color cover"
        '
        'Label_Color_Menu
        '
        Me.Label_Color_Menu.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_Color_Menu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_Menu.Location = New System.Drawing.Point(96, 54)
        Me.Label_Color_Menu.Name = "Label_Color_Menu"
        Me.Label_Color_Menu.Size = New System.Drawing.Size(149, 15)
        Me.Label_Color_Menu.TabIndex = 26
        Me.Label_Color_Menu.Text = "Test color menu"
        '
        'Label_Color_Player
        '
        Me.Label_Color_Player.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_Color_Player.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_Player.Location = New System.Drawing.Point(96, 18)
        Me.Label_Color_Player.Name = "Label_Color_Player"
        Me.Label_Color_Player.Size = New System.Drawing.Size(149, 15)
        Me.Label_Color_Player.TabIndex = 25
        Me.Label_Color_Player.Text = "Test color player"
        '
        'Button_Color_Cover
        '
        Me.Button_Color_Cover.BackColor = System.Drawing.Color.Transparent
        Me.Button_Color_Cover.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Color_Cover.ForeColor = System.Drawing.Color.Black
        Me.Button_Color_Cover.Location = New System.Drawing.Point(10, 87)
        Me.Button_Color_Cover.Name = "Button_Color_Cover"
        Me.Button_Color_Cover.Size = New System.Drawing.Size(80, 23)
        Me.Button_Color_Cover.TabIndex = 24
        Me.Button_Color_Cover.Text = "Cover"
        Me.Button_Color_Cover.UseVisualStyleBackColor = False
        '
        'Button_Color_Menu
        '
        Me.Button_Color_Menu.BackColor = System.Drawing.Color.Transparent
        Me.Button_Color_Menu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Color_Menu.ForeColor = System.Drawing.Color.Black
        Me.Button_Color_Menu.Location = New System.Drawing.Point(10, 50)
        Me.Button_Color_Menu.Name = "Button_Color_Menu"
        Me.Button_Color_Menu.Size = New System.Drawing.Size(80, 23)
        Me.Button_Color_Menu.TabIndex = 23
        Me.Button_Color_Menu.Text = "Menu"
        Me.Button_Color_Menu.UseVisualStyleBackColor = False
        '
        'Button_Color_Player
        '
        Me.Button_Color_Player.BackColor = System.Drawing.Color.Transparent
        Me.Button_Color_Player.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Color_Player.ForeColor = System.Drawing.Color.Black
        Me.Button_Color_Player.Location = New System.Drawing.Point(10, 14)
        Me.Button_Color_Player.Name = "Button_Color_Player"
        Me.Button_Color_Player.Size = New System.Drawing.Size(80, 23)
        Me.Button_Color_Player.TabIndex = 19
        Me.Button_Color_Player.Text = "Player"
        Me.Button_Color_Player.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.PictureBox_Menu)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.PictureBox_Cover)
        Me.GroupBox7.Controls.Add(Me.PictureBox_Main)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(269, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(308, 172)
        Me.GroupBox7.TabIndex = 19
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Preview"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Gainsboro
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(237, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 15)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Menu"
        '
        'PictureBox_Menu
        '
        Me.PictureBox_Menu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Menu.Location = New System.Drawing.Point(235, 45)
        Me.PictureBox_Menu.Name = "PictureBox_Menu"
        Me.PictureBox_Menu.Size = New System.Drawing.Size(64, 120)
        Me.PictureBox_Menu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Menu.TabIndex = 21
        Me.PictureBox_Menu.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(8, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 15)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Cover"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(8, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 15)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Main"
        '
        'PictureBox_Cover
        '
        Me.PictureBox_Cover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Cover.Location = New System.Drawing.Point(6, 72)
        Me.PictureBox_Cover.Name = "PictureBox_Cover"
        Me.PictureBox_Cover.Size = New System.Drawing.Size(200, 70)
        Me.PictureBox_Cover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Cover.TabIndex = 1
        Me.PictureBox_Cover.TabStop = False
        '
        'PictureBox_Main
        '
        Me.PictureBox_Main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Main.Location = New System.Drawing.Point(6, 19)
        Me.PictureBox_Main.Name = "PictureBox_Main"
        Me.PictureBox_Main.Size = New System.Drawing.Size(293, 20)
        Me.PictureBox_Main.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Main.TabIndex = 0
        Me.PictureBox_Main.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button_Apply_Skin)
        Me.GroupBox6.Controls.Add(Me.ComboBox_Skins)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(255, 41)
        Me.GroupBox6.TabIndex = 18
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Available skins"
        '
        'Button_Apply_Skin
        '
        Me.Button_Apply_Skin.BackColor = System.Drawing.Color.Transparent
        Me.Button_Apply_Skin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Apply_Skin.ForeColor = System.Drawing.Color.Black
        Me.Button_Apply_Skin.Location = New System.Drawing.Point(177, 13)
        Me.Button_Apply_Skin.Name = "Button_Apply_Skin"
        Me.Button_Apply_Skin.Size = New System.Drawing.Size(69, 23)
        Me.Button_Apply_Skin.TabIndex = 19
        Me.Button_Apply_Skin.Text = "Apply"
        Me.Button_Apply_Skin.UseVisualStyleBackColor = False
        '
        'ComboBox_Skins
        '
        Me.ComboBox_Skins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Skins.FormattingEnabled = True
        Me.ComboBox_Skins.Location = New System.Drawing.Point(6, 14)
        Me.ComboBox_Skins.Name = "ComboBox_Skins"
        Me.ComboBox_Skins.Size = New System.Drawing.Size(165, 21)
        Me.ComboBox_Skins.TabIndex = 18
        '
        'IMG_Close
        '
        Me.IMG_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Close.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Close.BackgroundImage = CType(resources.GetObject("IMG_Close.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Close.Location = New System.Drawing.Point(580, 6)
        Me.IMG_Close.Name = "IMG_Close"
        Me.IMG_Close.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Close.TabIndex = 9
        Me.IMG_Close.TabStop = False
        '
        'Form_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Orange
        Me.ClientSize = New System.Drawing.Size(600, 265)
        Me.Controls.Add(Me.IMG_Close)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_Config"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form_Config"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox_Menu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Cover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_Confirm As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents ListBox_MP3dir As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Del_Dir As System.Windows.Forms.Button
    Friend WithEvents Button_Add_Dir As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer_POSCFG As System.Windows.Forms.Timer
    Friend WithEvents FolderBrowserDialog_Dir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents RadioButton_Shuffle_All As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Shuffle_Startup As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_onTop As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Taskbar As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_Playlist As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Create_Playlist As System.Windows.Forms.Button
    Friend WithEvents Button_Add_Files As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog_Music As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Delete_Playlist As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Cover As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Cover_Time As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton_PosBR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PosBL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PosTR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_PosTL As System.Windows.Forms.RadioButton
    Friend WithEvents IMG_Close As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_subdir As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_rescan As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PlayerSize As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Playlist_Close As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox_Main As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Apply_Skin As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Skins As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox_Cover As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Menu As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Color_Player As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button_Color_Menu As System.Windows.Forms.Button
    Friend WithEvents Button_Color_Cover As System.Windows.Forms.Button
    Friend WithEvents Label_Color_Cover As System.Windows.Forms.Label
    Friend WithEvents Label_Color_Menu As System.Windows.Forms.Label
    Friend WithEvents Label_Color_Player As System.Windows.Forms.Label
End Class
