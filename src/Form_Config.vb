' Settings window for the player. On load it places itself next to Form_Main and fills its
' controls from stored config values, the playlist index file and the skins folder, then becomes
' visible once laid out. Playlist edits (adding folders or files, removing entries, creating or
' deleting a playlist) are written to disk at once through Save_Playlist and set DAT_DirChanged.
' The confirm handler writes every option back with Config_Save and applies it to Form_Main; only
' when DAT_DirChanged is set does it also rescan and reload the blacklist before closing. Skin and
' colour changes are applied and saved when chosen, separate from confirm or cancel.
Imports Shuffle_Music_Player.Module_Functions
Imports Shuffle_Music_Player.Module_MyFunctions

Public Class Form_Config
    ''' <summary>
    ''' Set by any edit to the playlist entries or by deleting the current playlist. It is cleared
    ''' in Load, and the confirm handler reads it to decide whether a rescan is needed.
    ''' </summary>
    Private DAT_DirChanged As Boolean
    ''' <summary>
    ''' Holds the last folder picked, or the last entry read from a playlist's dirs file. It becomes
    ''' the folder dialog's start path, and an empty value leaves the dialog at its default.
    ''' </summary>
    Private DAT_LastDir As String = ""
    ''' <summary>
    ''' Folder of the last file picked in the file dialog, used as that dialog's initial directory
    ''' next time.
    ''' </summary>
    Private DAT_LastDirFile As String = ""

    Private Sub Form_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Kept invisible while it is being positioned and filled, so the user never sees it move
        ' or populate; opacity is restored at the end of Load.
        Me.Opacity = 0

        Dim SR_PLS As IO.StreamReader
        Dim my_String As String = ""
        Dim my_Dir As String
        Dim my_Pos_X As Integer
        Dim my_Pos_Y As Integer

        'mit Form_Main verknüpfen
        my_Pos_X = Form_Main.Location.X
        my_Pos_Y = Form_Main.Location.Y

        ' Goes directly below the main window with a 1 pixel gap, unless that would pass the
        ' working area's bottom; then it goes directly above. Example: main at Y=600 with height
        ' 100, this form 300 high, working height 1040: 600+300+100=1000 fits, so Y=701. With main
        ' at Y=700, 1100 is too much, so Y=700-1-300=399.
        If my_Pos_Y + Me.Height + Form_Main.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            my_Pos_Y = my_Pos_Y - 1 - Me.Height
        Else
            my_Pos_Y += Form_Main.Height + 1
        End If

        ' Only the right edge is kept on screen. Otherwise X follows the main window's left edge.
        If my_Pos_X + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
            my_Pos_X = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        End If

        Me.Location = New Point(my_Pos_X, my_Pos_Y)

        'Einstellungen Verwaltung
        Me.TopMost = Form_Main.TopMost

        ' PLS_Playlist lists one playlist name per line, and blank lines are skipped.
        ' Save_Playlist rewrites this same file from the combo items.
        SR_PLS = New IO.StreamReader(PLS_Playlist)
        While SR_PLS.EndOfStream = False
            my_String = SR_PLS.ReadLine()
            If Not my_String = "" Then
                ComboBox_Playlist.Items.Add(my_String)
            End If
        End While
        SR_PLS.Close()

        ' Selecting the current playlist fires SelectedIndexChanged, which loads its entries
        ' through refresh_PlaylistDirs.
        ComboBox_Playlist.SelectedItem = PLS_Current

        'Einstellungen Programm
        If Config_Read("scanSubdirs") = "N" Then
            ' Only an exact "N" unticks this. Any other stored value leaves subfolder scanning on.
            CheckBox_subdir.Checked = False
        Else
            CheckBox_subdir.Checked = True
        End If

        ' The opposite rule applies here: only an exact "Y" ticks rescanning at startup.
        If Config_Read("scanStartup") = "Y" Then
            CheckBox_rescan.Checked = True
        Else
            CheckBox_rescan.Checked = False
        End If

        ' If neither shuffle key holds "Y", neither radio button is set here, and both keep the
        ' state the form starts with.
        If Config_Read("shuffleStartup") = "Y" Then
            Me.RadioButton_Shuffle_Startup.Checked = True
        End If

        If Config_Read("shuffleAll") = "Y" Then
            Me.RadioButton_Shuffle_All.Checked = True
        End If

        If Config_Read("onTop") = "N" Then
            Me.CheckBox_onTop.Checked = False
        Else
            Me.CheckBox_onTop.Checked = True
        End If

        If Config_Read("showInTaskbar") = "N" Then
            Me.CheckBox_Taskbar.Checked = False
        Else
            Form_Main.ShowInTaskbar = True
        End If

        ' Any value other than "N" or "M" maps to Enlarged, which matches the "E" the confirm
        ' handler writes.
        If Config_Read("windowMode") = "N" Then '==================== Normal
            Me.ComboBox_PlayerSize.Text = "Normal"
        Else
            If Config_Read("windowMode") = "M" Then '================ Mini
                Me.ComboBox_PlayerSize.Text = "Mini"
            Else '=================================================== Enlarged
                Me.ComboBox_PlayerSize.Text = "Enlarged"
            End If
        End If

        If Config_Read("coverShow") = "N" Then
            Me.CheckBox_Cover.Checked = False
        Else
            Me.CheckBox_Cover.Checked = True
        End If

        ' Copied into DAT_Cover_Pos before the radios are set. Any value other than TL, TR or BL
        ' selects bottom-right.
        DAT_Cover_Pos = Config_Read("coverPos")

        If Config_Read("coverPos") = "TL" Then '============================== TopLeft
            Me.RadioButton_PosTL.Checked = True
        ElseIf Config_Read("coverPos") = "TR" Then '========================== TopRight
            Me.RadioButton_PosTR.Checked = True
        ElseIf Config_Read("coverPos") = "BL" Then '========================== BottomLeft
            Me.RadioButton_PosBL.Checked = True
        Else '==================================================== BottomRight
            Me.RadioButton_PosBR.Checked = True
        End If

        ' Falls back to 5 when the stored value is empty, and also when the text is still empty
        ' after the stored value is assigned.
        If Config_Read("coverTime") = "" Then
            Me.ComboBox_Cover_Time.Text = "5"
        Else
            Me.ComboBox_Cover_Time.Text = Config_Read("coverTime")
            If ComboBox_Cover_Time.Text = "" Then
                Me.ComboBox_Cover_Time.Text = "5"
            End If
        End If


        'Skins
        my_Dir = ""
        Me.ComboBox_Skins.Items.Clear()

        ' Each subfolder of DAT_Path & "skins" is offered as a skin under its folder name.
        ' DAT_Path has to end with a separator for this concatenation to form a valid path.
        For Each my_Dir In IO.Directory.GetDirectories(DAT_Path & "skins")
            Me.ComboBox_Skins.Items.Add(IO.Path.GetFileName(my_Dir))
        Next

        Me.ComboBox_Skins.Text = PIC_Skin

        ' COLOR_ values are ARGB integers (the colour handlers store them with ToArgb) and are
        ' turned back into colours for the sample labels.
        Me.Label_Color_Player.ForeColor = Color.FromArgb(COLOR_Main)
        Me.Label_Color_Menu.ForeColor = Color.FromArgb(COLOR_Menu)
        Me.Label_Color_Cover.ForeColor = Color.FromArgb(COLOR_Cover)

        'Position
        DAT_DirChanged = False
        ' Shown and repainted while still at zero opacity. DoEvents lets pending paint work run,
        ' so the form is fully drawn when opacity goes to 1.
        Me.Show()

        ' When FRM_Config_ShowCFG is set, the form opens on the second tab instead of the first.
        If FRM_Config_ShowCFG = True Then
            Me.TabControl1.SelectedIndex = 1
        End If

        Me.Update()
        Application.DoEvents()
        Me.Opacity = 1
    End Sub

    ''' <summary>
    ''' Reloads the entry list from DAT_PathPlaylist &amp; name &amp; "_dirs.lst" for the playlist
    ''' in the combo, skipping blank lines. For example, "Music" reads Music_dirs.lst. A playlist
    ''' without that file shows an empty list. DAT_LastDir ends up as the last non-blank entry, so
    ''' the folder dialog opens there.
    ''' </summary>
    Private Sub refresh_PlaylistDirs()
        Dim SR_PLS As System.IO.StreamReader
        Dim my_String As String = ""

        Me.ListBox_MP3dir.Items.Clear()

        If IO.File.Exists(DAT_PathPlaylist & ComboBox_Playlist.Text & "_dirs.lst") = True Then
            'For reading
            SR_PLS = New System.IO.StreamReader(DAT_PathPlaylist & ComboBox_Playlist.Text & "_dirs.lst")

            Do While SR_PLS.EndOfStream = False
                my_String = SR_PLS.ReadLine()
                If Not my_String = "" Then
                    Me.ListBox_MP3dir.Items.Add(my_String)
                    DAT_LastDir = my_String
                End If
            Loop

            SR_PLS.Close()
        End If


    End Sub


    Private Sub Button_Add_Dir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add_Dir.Click
        ' With no playlist shown, a playlist named Music is created and selected, so the dirs file
        ' written by Save_Playlist has a name.
        If ComboBox_Playlist.Text = "" Then
            ComboBox_Playlist.Items.Add("Music")
            ComboBox_Playlist.SelectedItem = "Music"
        End If

        FolderBrowserDialog_Dir.ShowNewFolderButton = False

        If Not DAT_LastDir = "" Then
            FolderBrowserDialog_Dir.SelectedPath = DAT_LastDir
        End If

        ' A chosen folder is appended and saved straight away. A repeat stays visible in the list
        ' but is written only once.
        If FolderBrowserDialog_Dir.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ListBox_MP3dir.Items.Add(FolderBrowserDialog_Dir.SelectedPath)
            DAT_LastDir = FolderBrowserDialog_Dir.SelectedPath
            DAT_DirChanged = True
            Save_Playlist()
        End If
    End Sub


    ''' <summary>
    ''' Three buttons share this handler. The two shuffle keys are always written as an opposite
    ''' pair, and if neither radio is checked, neither key is written.
    ''' </summary>
    Private Sub Button_Confirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Confirm.Click, Button_Playlist_Close.Click, IMG_Close.Click
        If Me.RadioButton_Shuffle_Startup.Checked = True Then '=========================== shuffleStartup
            Call Config_Save("shuffleStartup", "Y")
            Call Config_Save("shuffleAll", "N")
        End If

        If Me.RadioButton_Shuffle_All.Checked = True Then '=============================== shuffleAll
            Call Config_Save("shuffleStartup", "N")
            Call Config_Save("shuffleAll", "Y")
        End If

        If Me.CheckBox_subdir.Checked = True Then '====================================== scanSubdirs
            Call Config_Save("scanSubdirs", "Y")
        Else
            Call Config_Save("scanSubdirs", "N")
        End If

        If Me.CheckBox_rescan.Checked = True Then '====================================== scanStartup
            Call Config_Save("scanStartup", "Y")
        Else
            Call Config_Save("scanStartup", "N")
        End If

        If Me.CheckBox_onTop.Checked = True Then '======================= onTop
            Call Config_Save("onTop", "Y")
            Form_Main.TopMost = True
        Else
            Call Config_Save("onTop", "N")
            Form_Main.TopMost = False
        End If

        If Me.CheckBox_Taskbar.Checked = True Then '======================= showInTaskbar
            Call Config_Save("showInTaskbar", "Y")
            Form_Main.ShowInTaskbar = True
        Else
            Call Config_Save("showInTaskbar", "N")
            Form_Main.ShowInTaskbar = False
        End If

        ' The combo text picks the window mode letter and the width Form_Main uses in
        ' setWindowSize. Any text other than Normal or Mini counts as Enlarged.
        If Me.ComboBox_PlayerSize.Text = "Normal" Then '============================== windowMode N = Normal
            Call Config_Save("windowMode", "N")
            Form_Main.FRM_Width = FRM_WidthNormal
        ElseIf Me.ComboBox_PlayerSize.Text = "Mini" Then
            Call Config_Save("windowMode", "M")
            Form_Main.FRM_Width = FRM_WidthMini
        Else '============================== windowMode E = Enlarged
            Call Config_Save("windowMode", "E")
            Form_Main.FRM_Width = FRM_WidthMax
        End If

        If Me.CheckBox_Cover.Checked = True Then '======================= coverShow
            Call Config_Save("coverShow", "Y")
            DAT_Cover_Show = True
        Else
            Call Config_Save("coverShow", "N")
            DAT_Cover_Show = False
        End If

        ' The text is saved as typed, then parsed into DAT_Cover_Time as an integer, so the combo
        ' text must be numeric here.
        Call Config_Save("coverTime", Me.ComboBox_Cover_Time.Text)
        DAT_Cover_Time = Convert.ToInt32(Me.ComboBox_Cover_Time.Text)

        If RadioButton_PosTL.Checked = True Then
            Call Config_Save("coverPos", "TL")
        ElseIf RadioButton_PosTR.Checked = True Then
            Call Config_Save("coverPos", "TR")
        ElseIf RadioButton_PosBL.Checked = True Then
            Call Config_Save("coverPos", "BL")
        Else
            Call Config_Save("coverPos", "BR")
        End If

        ' Read back from the config rather than from the radios, so DAT_Cover_Pos holds exactly
        ' the stored code.
        DAT_Cover_Pos = Config_Read("coverPos")

        Form_Main.setWindowSize()

        ' Only runs when the playlist entries changed. The window is hidden, the flags ask the
        ' scan to run and to shuffle afterwards, and the blacklist is reloaded after
        ' scanPlaylistDirs returns. setWindowSize runs both before and after this block.
        If DAT_DirChanged = True Then
            Me.Hide()
            DAT_ScanDir = True
            DAT_Shuffle = True ' nach Scan shuffeln
            scanPlaylistDirs()
            LoadMusicBlacklist() 'Blacklist neu laden
        End If

        Form_Main.setWindowSize()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards unconfirmed option changes. Playlist edits and skin or colour changes were already
    ''' written when they were made.
    ''' </summary>
    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Form_Main.setWindowSize()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Several entries can be removed at once. With nothing selected, only a message is shown.
    ''' </summary>
    Private Sub Button_Del_Dir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Del_Dir.Click
        If Me.ListBox_MP3dir.SelectedItem Is Nothing Then
            MessageBox.Show("Select a directory/file!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Mehrere Einträge entfernen
            Dim my_Item As Object
            ' Selected items are copied into a separate list first, because removing items while
            ' enumerating SelectedItems would change that collection during the loop.
            Dim my_Remove_Aray As New ArrayList()

            For Each my_Item In Me.ListBox_MP3dir.SelectedItems
                my_Remove_Aray.Add(my_Item.ToString())
            Next

            For Each my_Item In my_Remove_Aray
                Me.ListBox_MP3dir.Items.Remove(my_Item)
            Next

            DAT_DirChanged = True
            Save_Playlist()
        End If
    End Sub

    ''' <summary>
    ''' Draws a one-pixel black frame along the form's edge. It is inset by one so the right and
    ''' bottom lines stay inside the form: a width of 400 gives x from 0 to 399.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button_Load_Playlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        refresh_PlaylistDirs()
    End Sub

    ''' <summary>
    ''' Both windows drop TopMost while the InputBox is open so it can appear above them, then get
    ''' their earlier state back. A visible Form_Help is closed first.
    ''' </summary>
    Private Sub Button_Create_Playlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Create_Playlist.Click
        Dim my_Ontop_Main As Boolean
        Dim my_Ontop_Cfg As Boolean
        Dim NEWPLAYLISTNAME As String = ""

        my_Ontop_Main = Form_Main.TopMost
        my_Ontop_Cfg = Me.TopMost

        If Form_Help.Visible = True Then
            Form_Help.Dispose()
            Form_Help.Close()
        End If

        Form_Main.TopMost = False
        Me.TopMost = False

        NEWPLAYLISTNAME = Trim(InputBox("Playlist name:", PRG_Name))
        Form_Main.TopMost = my_Ontop_Main
        Me.TopMost = my_Ontop_Cfg

        ' A blank or whitespace-only name is ignored. The new name is added and selected, but it
        ' reaches PLS_Playlist only when Save_Playlist next runs, after an add, remove or delete.
        If NEWPLAYLISTNAME <> "" Then
            ComboBox_Playlist.Items.Add(NEWPLAYLISTNAME)
            ComboBox_Playlist.SelectedItem = NEWPLAYLISTNAME
            refresh_PlaylistDirs()
        End If
    End Sub

    ''' <summary>
    ''' Writes the list entries to the current playlist's _dirs.lst without duplicates, then
    ''' rewrites PLS_Playlist with every combo item in order. Example: entries A, C, A write only A
    ''' and C. Passing True skips the dirs file and rewrites only the playlist index.
    ''' </summary>
    Private Sub Save_Playlist(Optional ByVal my_Only_PLS_List As Boolean = False)
        Dim SW_PLS As IO.StreamWriter
        Dim my_Alphabetical_Exists As ArrayList
        Dim X As Integer
        Dim my_String As String

        my_String = ""
        my_Alphabetical_Exists = New ArrayList()

        If Not my_Only_PLS_List Then
            SW_PLS = New IO.StreamWriter(DAT_PathPlaylist & ComboBox_Playlist.Text & "_dirs.lst")
            For X = 0 To Me.ListBox_MP3dir.Items.Count - 1
                ' Each written entry goes into my_Alphabetical_Exists, so a repeat is found by
                ' BinarySearch and skipped.
                If Not my_Alphabetical_Exists.BinarySearch(Me.ListBox_MP3dir.Items(X).ToString) >= 0 Then
                    SW_PLS.WriteLine(Me.ListBox_MP3dir.Items(X).ToString)
                    my_Alphabetical_Exists.Add(Me.ListBox_MP3dir.Items(X).ToString)
                    ' Sorted after every add, because BinarySearch only gives correct answers on a
                    ' sorted list.
                    my_Alphabetical_Exists.Sort()
                End If
            Next

            SW_PLS.Close()
        End If

        'Playlistauflistung
        SW_PLS = New IO.StreamWriter(PLS_Playlist, False)

        For X = 0 To ComboBox_Playlist.Items.Count - 1
            SW_PLS.WriteLine(Me.ComboBox_Playlist.Items(X).ToString)
        Next

        SW_PLS.Close()
    End Sub

    ''' <summary>
    ''' Any change of the selected playlist reloads its entries, including the change made in Load
    ''' and the one made after a delete.
    ''' </summary>
    Private Sub ComboBox_Playlist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Playlist.SelectedIndexChanged
        refresh_PlaylistDirs()
    End Sub

    Private Sub Button_Add_Files_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add_Files.Click
        ' Same default Music playlist as for folders.
        If ComboBox_Playlist.Text = "" Then
            ComboBox_Playlist.Items.Add("Music")
            ComboBox_Playlist.SelectedItem = "Music"
        End If

        Dim my_Item As String = ""

        ' The text before the bar is only the label shown to the user. The pattern after it is
        ' what the dialog matches.
        OpenFileDialog_Music.Filter = "Music (*.mp3;*.flac;*.ogg;*.wav;*.mod;*.it;*.xm;*.s3d)|*.mp3;*.ogg;*.wav;*.mod;*.it;*.xm;*.s3d;*.flac"
        OpenFileDialog_Music.Multiselect = True
        OpenFileDialog_Music.FileName = ""
        If DAT_LastDirFile <> "" Then
            OpenFileDialog_Music.InitialDirectory = DAT_LastDirFile
        End If

        ' Each picked file is appended as a full path. The folder of the last one is remembered
        ' for the next dialog, and the list is saved at once.
        If OpenFileDialog_Music.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each my_Item In OpenFileDialog_Music.FileNames
                ListBox_MP3dir.Items.Add(my_Item)
            Next

            DAT_LastDirFile = IO.Path.GetDirectoryName(OpenFileDialog_Music.FileNames(OpenFileDialog_Music.FileNames.Length - 1))
            DAT_DirChanged = True
            Save_Playlist()
        End If
    End Sub

    Private Sub Button_Delete_Playlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete_Playlist.Click
        ' If the config names this playlist as current, playback is stopped, currentPlaylist is
        ' cleared, Init_Playlist runs and DAT_DirChanged is set so that confirming triggers a
        ' rescan.
        If MessageBox.Show("Are you sure you want to delete the playlist '" & ComboBox_Playlist.Text & "'?", PRG_Name, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            If Config_Read("currentPlaylist") = ComboBox_Playlist.Text Then
                Form_Main.ToolStripMenuItem_Stop_Click(Nothing, Nothing)
                Call Config_Save("currentPlaylist", "")
                Init_Playlist()
                DAT_DirChanged = True
            End If

            ' IO.File.Delete does not throw for a missing file, so a playlist that never got its
            ' playlist, shuffle or blacklist file is still handled.
            IO.File.Delete(DAT_PathPlaylist & ComboBox_Playlist.Text & "_dirs.lst")
            IO.File.Delete(DAT_PathPlaylist & ComboBox_Playlist.Text & "_playlist.lst")
            IO.File.Delete(DAT_PathPlaylist & ComboBox_Playlist.Text & "_shuffle.lst")
            IO.File.Delete(DAT_PathPlaylist & ComboBox_Playlist.Text & "_blacklist.lst")

            ComboBox_Playlist.Items.Remove(ComboBox_Playlist.Text)
            ' True is passed because the dirs file was just deleted, and writing it again would
            ' recreate it under the removed name.
            Save_Playlist(True)

            ' The first remaining playlist is selected, which loads its entries. With none left,
            ' the list keeps what was shown.
            If ComboBox_Playlist.Items.Count > 0 Then
                ComboBox_Playlist.SelectedItem = ComboBox_Playlist.Items(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Previews the chosen skin on this form only, loading its three backgrounds from
    ''' skins\&lt;name&gt;\ into the sample pictures and colour labels. Nothing is stored until
    ''' Apply.
    ''' </summary>
    Private Sub ComboBox_Skins_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Skins.SelectedIndexChanged
        If ComboBox_Skins.Text = "" Then
            MessageBox.Show("Select a skin!", PRG_Name, MessageBoxButtons.OK)
        Else
            Load_Background(PictureBox_Main.Image, "skins\" & ComboBox_Skins.Text & "\background_main")
            Load_Background(PictureBox_Cover.Image, "skins\" & ComboBox_Skins.Text & "\background_cover")
            Load_Background(PictureBox_Menu.Image, "skins\" & ComboBox_Skins.Text & "\background_menu")

            Load_Background(Label_Color_Player.Image, "skins\" & ComboBox_Skins.Text & "\background_main")
            Load_Background(Label_Color_Cover.Image, "skins\" & ComboBox_Skins.Text & "\background_cover")
            Load_Background(Label_Color_Menu.Image, "skins\" & ComboBox_Skins.Text & "\background_menu")
        End If
    End Sub

    ''' <summary>
    ''' Stores the skin name and runs Set_Skin with it. Then Form_Main's background and its menu's
    ''' background are loaded from PIC_Background_Main and PIC_Background_Menu.
    ''' </summary>
    Private Sub Button_Apply_Skin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Apply_Skin.Click
        If ComboBox_Skins.Text = "" Then
            MessageBox.Show("Select a skin!", PRG_Name, MessageBoxButtons.OK)
        Else
            PIC_Skin = ComboBox_Skins.Text

            Call Config_Save("skin", PIC_Skin)
            Call Set_Skin(PIC_Skin)

            Load_Background(Form_Main.BackgroundImage, PIC_Background_Main)
            Load_Background(Form_Main.CMS_Music.BackgroundImage, PIC_Background_Menu)
        End If
    End Sub

    ''' <summary>
    ''' Seeding the dialog is wrapped in Try, so a failure leaves the dialog's previous colour. On
    ''' OK, the colour goes to the main window's track and time labels and to the sample, and it is
    ''' saved as an ARGB integer.
    ''' </summary>
    Private Sub Button_Color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Color_Player.Click
        Try
            ColorDialog1.Color = Color.FromArgb(COLOR_Main)
        Catch ex As Exception
        End Try

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Form_Main.Label_Music.ForeColor = ColorDialog1.Color
            Form_Main.Label_Time.ForeColor = ColorDialog1.Color
            Me.Label_Color_Player.ForeColor = ColorDialog1.Color

            COLOR_Main = ColorDialog1.Color.ToArgb
            Call Config_Save("colorMain", COLOR_Main)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the menu colour, which is set on each listed menu item of Form_Main as well
    ''' as on the sample label.
    ''' </summary>
    Private Sub Button_Color_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Color_Menu.Click
        Try
            ColorDialog1.Color = Color.FromArgb(COLOR_Menu)
        Catch ex As Exception
        End Try

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Form_Main.ToolStripMenuItem_About.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Donate.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_CkUpd.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Config.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Exit.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Help.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Pause.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Play.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Rescan.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_SizeMax.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_SizeMini.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_SizeNormal.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Skip.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Stop.ForeColor = ColorDialog1.Color
            Form_Main.ToolStripMenuItem_Window.ForeColor = ColorDialog1.Color

            Me.Label_Color_Menu.ForeColor = ColorDialog1.Color

            COLOR_Menu = ColorDialog1.Color.ToArgb
            Call Config_Save("colorMenu", COLOR_Menu)
        End If
    End Sub

    ''' <summary>
    ''' The cover colour is shown on the sample label and saved. No other form is changed here.
    ''' </summary>
    Private Sub Button_Color_Cover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Color_Cover.Click
        Try
            ColorDialog1.Color = Color.FromArgb(COLOR_Cover)
        Catch ex As Exception
        End Try

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Label_Color_Cover.ForeColor = ColorDialog1.Color

            COLOR_Cover = ColorDialog1.Color.ToArgb
            Call Config_Save("colorCover", COLOR_Cover)
        End If
    End Sub

End Class
