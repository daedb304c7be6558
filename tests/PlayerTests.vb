''' <summary>
''' xUnit facts that drive Form_Main as a user would: through its methods, PerformClick on menu
''' items, calls to its key handler, and reflection for protected handlers. Each fact builds silent
''' WAV tracks and a playlist with the PlayerTest helpers, whose constructor first resets the shared
''' globals and files. Results are read from the DAT_ID3_* values, labels, tray text, config and the
''' last-played index.
''' </summary>
Public Class PlayerTests
    Inherits PlayerTest

    <Fact>
    Public Sub Next_and_prev_skip_missing_and_blacklisted_tracks_and_save_the_index()
        Dim a As String = Track("a.wav", title:="Song A", artist:="Artist A", album:="Album A")
        Dim b As String = Track("b.wav", title:="Song B")
        Dim c As String = Track("c.wav")
        ' The saved index is the 1-based place in this list. The index for a is "1". Skip from a
        ' passes the missing file at 2 and the blacklisted b at 3, so c gives "4".
        Playlist({a, Path.Combine(Dir, "missing.wav"), b, c}, {b})

        Main.MP3_PlayNext()
        Assert.Equal("1", LastPlayed())
        Assert.Equal({"Song A", "Artist A", "Album A"}, {DAT_ID3_Name, DAT_ID3_Artist, DAT_ID3_Album})

        Main.ToolStripMenuItem_Skip.PerformClick()
        Assert.Equal("4", LastPlayed())
        ' An untagged file shows its name and folder.
        Assert.Equal({"c", "", Path.GetDirectoryName(c)}, {DAT_ID3_Name, DAT_ID3_Artist, DAT_ID3_Album})

        ' Prev walks back the same way, past b and the missing file, to a at "1".
        Main.ToolStripMenuItem_Prev.PerformClick()
        Assert.Equal("1", LastPlayed())
        Assert.Equal("Song A", DAT_ID3_Name)
    End Sub

    <Fact>
    Public Sub The_blacklist_matches_whole_paths_only()
        Dim a As String = Track("a.wav")
        Dim ab As String = Track("ab.wav")
        ' One entry is ab's path short of its last character and the other is a's path with an "x"
        ' added. Neither equals a whole path, so a is not blocked and plays first.
        Playlist({a, ab}, {ab.Substring(0, ab.Length - 1), a & "x"})
        Main.MP3_PlayNext()
        Assert.Equal("a", DAT_ID3_Name)
    End Sub

    <Fact>
    Public Sub Past_the_end_the_list_is_reshuffled_and_starts_again_at_the_first_track()
        Dim a As String = Track("a.wav")
        IO.File.WriteAllLines(DAT_Playlist, {a})
        Playlist({a})
        ' Index "1" is already the last place in a one-track list, so MP3_PlayNext runs past the
        ' end and is expected to come back to index 1.
        Config_Save(PLS_Current & "_lastPlayed", "1", PLS_LastPlayed)
        Main.MP3_PlayNext()
        Assert.Equal("1", LastPlayed())
        Assert.Equal("a", DAT_ID3_Name)
    End Sub

    <Fact>
    Public Sub Play_pause_resume_and_stop()
        Playlist({Track("a.wav", title:="Song A")})
        ' Space with nothing playing is expected to start a track, not pause one.
        Main.Form_Main_KeyUp(Main, New KeyEventArgs(Keys.Space))
        Assert.False(Main.MP3_PlayerD.Paused)

        Main.ToolStripMenuItem_Pause.PerformClick()
        Assert.True(Main.MP3_PlayerD.Paused)
        Assert.Equal("(paused) Song A", Main.Label_Music.Text)
        Assert.EndsWith("(paused)", Main.NotifyIcon_Music.Text)

        Main.ToolStripMenuItem_Play.PerformClick()
        Assert.False(Main.MP3_PlayerD.Paused)

        Main.ToolStripMenuItem_Stop.PerformClick()
        Assert.Null(Main.MP3_Player)
        Assert.Equal("00:00", Main.Label_Time.Text)
    End Sub

    <Fact>
    Public Sub Keys_change_the_volume_and_seek()
        Playlist({Track("a.wav", 60)})
        Main.MP3_PlayNext()
        ' Volume moves in steps of 0.1 and Label_Time shows it as a percentage. The second Up
        ' checks that it stops at 1.0.
        Main.Form_Main_KeyUp(Main, New KeyEventArgs(Keys.Down))
        Assert.Equal(0.9, Main.MP3_Player.SoundVolume, 3)
        Assert.Equal("90%", Main.Label_Time.Text)
        Main.Form_Main_KeyUp(Main, New KeyEventArgs(Keys.Up))
        Main.Form_Main_KeyUp(Main, New KeyEventArgs(Keys.Up))
        Assert.Equal(1.0, Main.MP3_Player.SoundVolume, 3)

        Dim before As Long = Main.MP3_PlayerD.PlayPosition
        Main.Form_Main_KeyUp(Main, New KeyEventArgs(Keys.Right))
        ' Right seeks 5000 ms on a 60-second track; the extra 500 ms covers clock time that passes
        ' between the reads.
        Assert.InRange(Main.MP3_PlayerD.PlayPosition, before + 5000, before + 5500)
        Main.Form_Main_KeyUp(Main, New KeyEventArgs(Keys.Left))
        Main.Form_Main_KeyUp(Main, New KeyEventArgs(Keys.Left))
        ' Two Lefts from about 5000 ms would go below zero, so the position is expected to stop at
        ' the start.
        Assert.InRange(Main.MP3_PlayerD.PlayPosition, 1, 500)
    End Sub

    <Fact>
    Public Sub A_finished_track_starts_the_next_and_the_labels_follow_it()
        Playlist({Track("a.wav", 30, "Song A", "Artist A", "Album A"), Track("b.wav", title:="Song B")})
        Start()
        Main.MP3_PlayNext()
        Assert.Equal("Song A (Artist A)", Main.Label_Music.Text)
        ' The track is 30 seconds long and has just started; the range allows a few seconds to
        ' pass before the label is read.
        Assert.Matches("^00:(2[5-9]|30)$", Main.Label_Time.Text)
        Assert.EndsWith("| [1] / [2]", Main.NotifyIcon_Music.Text)

        ' A short interval makes the label move on to the album well within WaitFor's ten seconds.
        Main.Timer_MusicInfo.Interval = 10
        WaitFor(Function() Main.Label_Music.Text = "Album A")
        Assert.Equal("Album A", Main.Label_Music.Text)

        ' Putting the position at the end makes the sound finished at once, so the player moves on
        ' to b without waiting 30 seconds.
        Main.MP3_PlayerD.PlayPosition = Main.MP3_PlayerD.PlayLength
        WaitFor(Function() DAT_ID3_Name = "Song B")
        Assert.Equal("Song B", DAT_ID3_Name)
        Assert.EndsWith("| [2] / [2]", Main.NotifyIcon_Music.Text)
    End Sub

    <Fact>
    Public Sub A_track_whose_tags_cannot_be_read_is_logged_and_shown_by_its_name()
        Dim bad As String = Path.Combine(Dir, "bad.mp3")
        IO.File.WriteAllText(bad, "not music")
        Playlist({bad})
        Main.MP3_PlayNext()
        Assert.Equal("bad", DAT_ID3_Name)
        ' A text file named .mp3 can't be tag-read, so the error is logged and the file name
        ' without its extension is shown.
        Assert.Contains("ERROR: [MP3_PlayNext:ID3]", IO.File.ReadAllText(DAT_Path & "log.txt"))
        ' It can't be played either, so seeking has no sound to move.
        Main.Form_Main_KeyUp(Main, New KeyEventArgs(Keys.Right))
        Main.Form_Main_KeyUp(Main, New KeyEventArgs(Keys.Left))
        Assert.Null(Main.MP3_PlayerD)
    End Sub

    <Fact>
    Public Sub The_cover_window_shows_picture_and_tags_at_its_corner_then_fades()
        DAT_Cover_Show = True
        DAT_Cover_Pos = "TL"
        ' A short cover time lets the window close itself while WaitFor is still waiting.
        DAT_Cover_Time = 1
        Main.Location = New Point(300, 500)
        Playlist({Track("a.wav", title:="Song A", artist:="Artist A", album:="Album A", picture:=True)})
        Main.MP3_PlayNext()
        Dim cover As Form_Cover = Forms.Form_Cover
        Assert.True(cover.Visible)
        ' "TL" gives (0, 0) although the bar sits at (300, 500), so the corner does not follow the
        ' bar.
        Assert.Equal(New Point(0, 0), cover.Location)
        Assert.Equal(New Size(20, 20), cover.PictureBox_Cover.Image.Size)
        Assert.Equal({"Song A", "Artist A", "Album A"}, {cover.Label_Title.Text, cover.Label_Author.Text, cover.Label_Album.Text})
        WaitFor(Function() cover.IsDisposed)
        Assert.True(cover.IsDisposed)

        Main.ToolStripMenuItem_Stop.PerformClick()
        Main.ToolStripMenuItem_Play.PerformClick()
        ' The first cover has been disposed, so My.Forms hands out a new window here; a click on
        ' its title closes it at once.
        cover = Forms.Form_Cover
        Click(cover.Label_Title)
        Assert.True(cover.IsDisposed)
    End Sub

    <Fact>
    Public Sub Block_song_blacklists_the_playing_file_and_plays_the_next()
        Dim a As String = Track("a.wav")
        Playlist({a, Track("b.wav")})
        Main.MP3_PlayNext()
        ' The block image writes the playing file to the blacklist (here only a) and plays the
        ' next track.
        Click(Main.IMG_BlockSong)
        Assert.Equal({a}, IO.File.ReadAllLines(DAT_Blacklist))
        Assert.Equal("b", DAT_ID3_Name)
    End Sub

    <Fact>
    Public Sub Window_size_menu_sets_and_saves_the_width()
        Main.ToolStripMenuItem_SizeMini.PerformClick()
        Assert.Equal({FRM_WidthMini.ToString, "M"}, {Main.Width.ToString, Config_Read("windowMode")})
        Main.ToolStripMenuItem_SizeNormal.PerformClick()
        Assert.Equal({FRM_WidthNormal.ToString, "N"}, {Main.Width.ToString, Config_Read("windowMode")})
        Main.ToolStripMenuItem_SizeMax.PerformClick()
        Assert.Equal({FRM_WidthMax.ToString, "E"}, {Main.Width.ToString, Config_Read("windowMode")})
    End Sub

    <Fact>
    Public Sub Dragging_saves_the_position_and_the_close_image_hides_the_bar()
        Start()
        Main.Location = New Point(40, 70)
        ' OnMouseUp is protected, so it is called through reflection; a left button up is enough
        ' to save the location.
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.Equal({"40", "70"}, {Config_Read("positionX"), Config_Read("positionY")})
        Click(Main.IMG_Close)
        Assert.False(Main.Visible)
        GetType(NotifyIcon).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.NotifyIcon_Music, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.True(Main.Visible)
    End Sub
End Class
