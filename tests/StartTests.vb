''' <summary>
''' Covers startup and the shared helpers behind it: key-value config files, playlist file naming,
''' loading of list files, and the help and about windows. The startup tests seed config keys and
''' list files, call Main.Show, then check the window and the files that the load handlers produce.
''' Tests that reach a message box queue its answer with Answer beforehand and check how many boxes
''' appeared through Dialogs.
''' </summary>
Public Class StartTests
    Inherits PlayerTest

    <Fact>
    Public Sub Start_restores_the_bar_from_the_config_and_shuffles_the_playlist()
        Dim a As String = Track("a.wav")
        IO.File.WriteAllLines(DAT_MP3Dir, {Dir})
        ' Each pair is a config key and its value, saved in turn before the window is shown.
        For Each kv As String() In {({"positionX", "40"}), ({"positionY", "60"}), ({"windowMode", "N"}), ({"onTop", "N"}), ({"scanStartup", "Y"}), ({"shuffleStartup", "Y"}), ({"showHelp", "Y"})}
            Config_Save(kv(0), kv(1))
        Next
        ' A last-played value of "7" is seeded so the startup shuffle's reset to "0" can be seen.
        Config_Save(PLS_Current & "_lastPlayed", "7", PLS_LastPlayed)
        Main.Show()
        Assert.Equal(New Point(40, 60), Main.Location)
        Assert.Equal(FRM_WidthNormal, Main.Width)
        Assert.False(Main.TopMost)
        Assert.Equal(PRG_Title, Main.Label_Music.Text)
        Assert.True(Main.Timer_Update.Enabled)
        Assert.True(Forms.Form_Help.Visible)
        Assert.Equal({a}, IO.File.ReadAllLines(DAT_PlaylistShuffle))
        Assert.Equal("0", LastPlayed())
    End Sub

    <Fact>
    Public Sub First_start_welcomes_and_opens_the_options()
        Config_Save("showHelp", "N")
        Answer(DialogResult.OK)
        Main.Show()
        ' Exactly one dialog, the welcome message answered OK, must appear before the options form
        ' opens.
        Assert.Equal(1, Dialogs)
        Assert.True(Forms.Form_Config.Visible)
    End Sub

    <Fact>
    Public Sub Config_keeps_key_value_lines_and_reads_missing_keys_as_empty()
        Assert.Equal("", Config_Read("nothing"))
        Config_Save("a", "1")
        ' A value that itself contains "=" must read back whole as "x=y".
        Config_Save("b", "x=y")
        ' Saving an existing key replaces its value rather than adding a second line.
        Config_Save("a", "2")
        Assert.Equal({"2", "x=y", ""}, {Config_Read("a"), Config_Read("b"), Config_Read("nothing")})
        ' The third argument selects another file, so key "a" there keeps "3" while the main
        ' config keeps "2".
        Config_Save("a", "3", PLS_LastPlayed)
        Assert.Equal({"2", "3"}, {Config_Read("a"), Config_Read("a", PLS_LastPlayed)})
    End Sub

    <Fact>
    Public Sub Init_playlist_recreates_a_missing_or_empty_category_list_and_names_the_files()
        ' An empty category list is treated like a missing one and refilled with the default
        ' "Music" entry.
        IO.File.WriteAllText(PLS_Playlist, "")
        Config_Save("currentPlaylist", "Rock")
        Init_Playlist()
        Assert.Equal({"Music"}, IO.File.ReadAllLines(PLS_Playlist))
        ' The current playlist still comes from the config, even though "Rock" is not among the
        ' listed categories.
        Assert.Equal("Rock", PLS_Current)
        ' Each list file's name is the playlist name, an underscore and a fixed suffix, found by
        ' stripping the playlist folder from the full path.
        Assert.Equal({"Rock_dirs.lst", "Rock_playlist.lst", "Rock_shuffle.lst", "Rock_blacklist.lst"}, {DAT_MP3Dir, DAT_Playlist, DAT_PlaylistShuffle, DAT_Blacklist}.Select(Function(f) f.Substring(DAT_PathPlaylist.Length)))
    End Sub

    <Fact>
    Public Sub Missing_and_blank_list_files_load_as_no_music()
        ' With no list file at all, loading fails and leaves MP3_Playlist as Nothing.
        Assert.False(LoadMusicPlaylist())
        Assert.Null(MP3_Playlist)
        IO.File.WriteAllLines(DAT_PlaylistShuffle, {"", ""})
        IO.File.WriteAllLines(DAT_Blacklist, {""})
        ' Files holding only blank lines also load as failure, but now leave empty collections
        ' rather than Nothing.
        Assert.False(LoadMusicPlaylist())
        Assert.False(LoadMusicBlacklist())
        Assert.Empty(MP3_Playlist)
        Assert.Empty(MP3_Blacklist)
    End Sub

    <Fact>
    Public Sub Help_ticks_show_at_startup_from_the_config_and_saves_it_on_close()
        Config_Save("showHelp", "Y")
        Dim help As Form_Help = Forms.Form_Help
        help.Show()
        Assert.True(help.CheckBox_Help.Checked)
        help.CheckBox_Help.Checked = False
        Click(help.IMG_Close)
        Assert.Equal("N", Config_Read("showHelp"))
    End Sub

    <Fact>
    Public Sub About_names_the_version_and_the_site()
        Dim about As Form_About = Forms.Form_About
        about.Show()
        Assert.Equal(PRG_Name & " v" & PRG_Version, about.Label_Title.Text)
        Assert.EndsWith(" - " & WEB_Site_URL, about.Label_C.Text)
    End Sub
End Class
