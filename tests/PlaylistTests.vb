''' <summary>
''' Drives the player's playlist features through its menu items and its options and playlist forms,
''' then checks the list files, the config values and the playing title they leave behind. Each test
''' seeds files and settings through the base class's helpers (Track, Playlist, Config_Save, Answer)
''' before clicking, so that the clicked handler reads prepared state. Assertions read files back
''' from disk rather than in-memory lists, so they show what a later start would load.
''' </summary>
Public Class PlaylistTests
    Inherits PlayerTest

    <Fact>
    Public Sub Shuffle_current_playlist_reshuffles_and_plays_the_first_track_of_the_new_order()
        Dim files() As String = {Track("a.wav"), Track("b.wav"), Track("c.wav")}
        IO.File.WriteAllLines(DAT_Playlist, files)
        Playlist(files)
        ' Marks the third track (index 2) as last played in the separate last-played file, so the
        ' reset to "1" after shuffling is a visible change.
        Config_Save(PLS_Current & "_lastPlayed", "2", PLS_LastPlayed)
        Main.ToolStripMenuItem_Shuffle.PerformClick()
        Dim order() As String = IO.File.ReadAllLines(DAT_PlaylistShuffle)
        ' Both sides are sorted before comparing, which proves the shuffled file is a permutation
        ' of the same tracks without depending on the random order.
        Assert.Equal(files.OrderBy(Function(f) f), order.OrderBy(Function(f) f))
        Assert.Equal("1", LastPlayed())
        ' The playing title must come from the first line of the new shuffle file, for example "b"
        ' when order(0) ends in b.wav.
        Assert.Equal(Path.GetFileNameWithoutExtension(order(0)), DAT_ID3_Name)
    End Sub

    <Fact>
    Public Sub Rescan_lists_the_files_of_each_entry_with_subdirectories_as_set()
        Dim a As String = Track("m/a.wav")
        Dim d As String = Track("m/sub/d.wav")
        Dim e As String = Track("e.wav")
        ' One entry is a folder holding a.wav directly and d.wav one level down; the other is a
        ' single file, which is listed as it stands.
        IO.File.WriteAllLines(DAT_MP3Dir, {Path.Combine(Dir, "m"), e})
        Config_Save("scanSubdirs", "N")
        ' With scanSubdirs "N" the rescan must skip m/sub, so d.wav is missing from the first
        ' result and only appears after the second rescan with "Y".
        Main.ToolStripMenuItem_Rescan.PerformClick()
        Assert.Equal({a, e}.OrderBy(Function(f) f), IO.File.ReadAllLines(DAT_Playlist).OrderBy(Function(f) f))
        Config_Save("scanSubdirs", "Y")
        Main.ToolStripMenuItem_Rescan.PerformClick()
        Assert.Equal({a, d, e}.OrderBy(Function(f) f), IO.File.ReadAllLines(DAT_Playlist).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub Options_confirm_saves_the_settings_and_applies_them()
        Dim cfg As Form_Config = Forms.Form_Config
        cfg.Show()
        cfg.CheckBox_onTop.Checked = False
        cfg.CheckBox_subdir.Checked = False
        cfg.ComboBox_PlayerSize.Text = "Mini"
        cfg.RadioButton_PosTL.Checked = True
        cfg.ComboBox_Cover_Time.Text = "9"
        cfg.RadioButton_Shuffle_All.Checked = True
        ' Button.PerformClick does nothing unless the button can be selected, and a control on a
        ' hidden tab page cannot, so the Confirm button's page is selected first.
        cfg.TabControl1.SelectedTab = cfg.Button_Confirm.Parent
        cfg.Button_Confirm.PerformClick()
        ' Keys and expected values pair up by position: "Mini" is stored as "M", the top-left
        ' radio as "TL", and choosing shuffle-all leaves shuffleStartup at "N".
        Assert.Equal({"N", "N", "M", "TL", "9", "Y", "N"}, {"onTop", "scanSubdirs", "windowMode", "coverPos", "coverTime", "shuffleAll", "shuffleStartup"}.Select(Function(k) Config_Read(k)))
        Assert.False(Main.TopMost)
        Assert.Equal(FRM_WidthMini, Main.Width)
        Assert.Equal(9, DAT_Cover_Time)
    End Sub

    <Fact>
    Public Sub Options_remove_an_entry_and_delete_a_playlist_with_its_files()
        IO.File.WriteAllLines(DAT_MP3Dir, {Track("a.wav", title:="Song A")})
        IO.File.WriteAllLines(PLS_Playlist, {"Music", "Rock"})
        Config_Save("currentPlaylist", "Rock")
        Init_Playlist()
        Dim rock As String = DAT_PathPlaylist & "Rock_"
        ' The Rock list files are written after Init_Playlist has named them, so the options form
        ' loads these two entries when Rock is picked.
        IO.File.WriteAllLines(rock & "dirs.lst", {"/x", "/y"})
        IO.File.WriteAllText(rock & "shuffle.lst", "/x/a.wav")
        Dim cfg As Form_Config = Forms.Form_Config
        cfg.Show()
        cfg.ComboBox_Playlist.SelectedItem = "Rock"
        Assert.Equal({"/x", "/y"}, cfg.ListBox_MP3dir.Items.Cast(Of String))
        cfg.ListBox_MP3dir.SelectedItem = "/x"
        cfg.Button_Del_Dir.PerformClick()
        Assert.Equal({"/y"}, IO.File.ReadAllLines(rock & "dirs.lst"))

        ' Queues a Yes for the confirmation dialog that the delete button raises.
        Answer(DialogResult.Yes)
        cfg.Button_Delete_Playlist.PerformClick()
        Assert.False(IO.File.Exists(rock & "dirs.lst") Or IO.File.Exists(rock & "shuffle.lst"))
        Assert.Equal({"Music"}, IO.File.ReadAllLines(PLS_Playlist))
        ' Deleting the playlist in use makes the default one current after Close.
        cfg.Button_Playlist_Close.PerformClick()
        Assert.Equal({"Music", "Music"}, {PLS_Current, Config_Read("currentPlaylist")})
        ' Playing from the default list proves its entries are loaded again, giving the title
        ' seeded with a.wav.
        Main.ToolStripMenuItem_Play.PerformClick()
        Assert.Equal("Song A", DAT_ID3_Name)
    End Sub

    <Fact>
    Public Sub Options_list_and_preview_the_skins_and_apply_repaints_the_bar()
        ' DAT_Path keeps a trailing backslash, which is trimmed before the skin folder path is
        ' built.
        Dim red As String = Path.Combine(DAT_Path.TrimEnd("\"c), "skins", "red")
        Directory.CreateDirectory(red)
        Using b As New Bitmap(4, 4)
            b.SetPixel(0, 0, Color.Red)
            b.Save(Path.Combine(red, "background_main.png"), Imaging.ImageFormat.Png)
        End Using
        ' The blue skin folder holds no image; it only has to appear in the list of skins.
        Directory.CreateDirectory(Path.Combine(DAT_Path.TrimEnd("\"c), "skins", "blue"))
        Dim cfg As Form_Config = Forms.Form_Config
        cfg.Show()
        Assert.Equal({"blue", "red"}, cfg.ComboBox_Skins.Items.Cast(Of String).OrderBy(Function(s) s))
        cfg.ComboBox_Skins.Text = "red"
        ' The Apply button sits inside a container on its tab page, hence two Parent steps to
        ' reach the page.
        cfg.TabControl1.SelectedTab = cfg.Button_Apply_Skin.Parent.Parent
        ' The preview must already show the red pixel before Apply is clicked.
        Assert.Equal(Color.Red.ToArgb, CType(cfg.PictureBox_Main.Image, Bitmap).GetPixel(0, 0).ToArgb)
        cfg.Button_Apply_Skin.PerformClick()
        Assert.Equal("red", Config_Read("skin"))
        Assert.Equal(Color.Red.ToArgb, CType(Main.BackgroundImage, Bitmap).GetPixel(0, 0).ToArgb)
    End Sub

    <Fact>
    Public Sub Playlist_bar_loads_the_chosen_playlist_and_plays_it()
        Playlist({Track("a.wav", title:="Song A")})
        Dim r As String = Track("rock/r.wav", title:="Song R")
        IO.File.WriteAllLines(PLS_Playlist, {"Music", "Rock"})
        ' Rock's folder list holds only r.wav, so loading it must produce a one-line shuffle file
        ' and play Song R.
        IO.File.WriteAllLines(DAT_PathPlaylist & "Rock_dirs.lst", {r})
        Dim bar As Form_Playlist = Forms.Form_Playlist
        bar.Show()
        bar.ComboBox_Playlist.SelectedItem = "Rock"
        bar.Button_Load.PerformClick()
        Assert.Equal({"Rock", "Rock"}, {PLS_Current, Config_Read("currentPlaylist")})
        Assert.Equal({r}, IO.File.ReadAllLines(DAT_PlaylistShuffle))
        Assert.Equal("Song R", DAT_ID3_Name)
    End Sub
End Class
