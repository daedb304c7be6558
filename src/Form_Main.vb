' Runs the main window of an MP3 player: a small bar that shows the track text and remaining time,
' with playback buttons and a context menu. Form_Main_Load reads the settings, places and fades in
' the window, and loads the playlist and blacklist. MP3_PlayNext and MP3_PlayPrev pick a track by
' a 1-based position stored under the current playlist's "_lastPlayed" key. They create a new
' irrKlang engine for each track and fill the shared ID3 and cover values. Three self-restarting
' timers then poll that engine for track end and remaining time, rotate title and album text, and
' follow the mouse while the window is dragged. Buttons, menu items and keys all lead to the same
' handlers, which treat a Nothing engine as "nothing playing".
Imports System.IO
Imports HundredMilesSoftware.UltraID3Lib

Public Class Form_Main
    ''' <summary>
    ''' Engine for the current track; MP3_PlayNext disposes it and creates a new one for every
    ''' track, and Stop sets it to Nothing.
    ''' </summary>
    Public MP3_Player As IrrKlang.ISoundEngine
    ''' <summary>
    ''' Handle of the sound started by Play2D; PlayPosition and PlayLength on it are in
    ''' milliseconds.
    ''' </summary>
    Public MP3_PlayerD As IrrKlang.ISound
    ''' <summary>
    ''' File name without extension of the current track.
    ''' </summary>
    Private MP3_Playing As String = ""
    ''' <summary>
    ''' Full path of the current track, passed to IsCurrentlyPlaying and appended to the blacklist
    ''' by IMG_BlockSong_Click.
    ''' </summary>
    Private MP3_PlayingFile As String = ""
    ''' <summary>
    ''' State of the text rotation in Timer_MusicInfo_Tick: 0 or 4 show title and artist, 1 shows
    ''' the album, 3 shows title once and then stops the rotation.
    ''' </summary>
    Private PRV_FadeInfo As Integer = 0
    ''' <summary>
    ''' Volume the fades return to; it changes only through the Up and Down keys and is clamped to
    ''' 0..1.
    ''' </summary>
    Private PRV_Volume As Double = 1
    ''' <summary>
    ''' Number of Timer_MP3 ticks left during which Label_Time keeps showing the volume percentage
    ''' instead of the remaining time.
    ''' </summary>
    Private PRV_VolumeShow As Integer
    ''' <summary>
    ''' Window height is fixed at 20; the width is one of the three FRM_Width* sizes chosen by
    ''' windowMode.
    ''' </summary>
    Public FRM_Height As Integer = 20, FRM_Width As Integer = FRM_WidthMax
    ''' <summary>
    ''' Cursor offset from the window's top-left corner, captured on mouse down so Timer_POS_Tick
    ''' can move the window without it jumping to the cursor.
    ''' </summary>
    Private PRV_DeltaX As Integer
    Private PRV_DeltaY As Integer
    'Cover
    Public COVER_PictureFrames As ID3FrameCollection
    Public COVER_CurrentPictureFrame As ID3PictureFrame

    ''' <summary>
    ''' Handles key releases on the form and its buttons. With Ctrl held, Right and Left skip
    ''' tracks. Without Ctrl, Space starts or toggles pause, Up and Down change the volume in 0.1
    ''' steps, and Right and Left seek 5 seconds.
    ''' </summary>
    Public Sub Form_Main_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp, IMG_Play.KeyUp, IMG_Pause.KeyUp, IMG_Stop.KeyUp, IMG_Next.KeyUp, IMG_Prg.KeyUp, IMG_Playlist.KeyUp
        Dim x_NeW As Double = 0
        Dim myComputer As New Microsoft.VisualBasic.Devices.Computer

        ' Ctrl state is read from the keyboard device rather than from e.Modifiers; Ctrl+Up has no
        ' action.
        If myComputer.Keyboard.CtrlKeyDown Then
            Select Case e.KeyCode
                Case Keys.Right
                    ToolStripMenuItem_Next_Click(Nothing, Nothing)
                Case Keys.Left
                    ToolStripMenuItem_Prev_Click(Nothing, Nothing)
                Case Keys.Up

            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Space
                    ' With no engine or sound, Space starts playback from the saved position
                    ' instead of toggling pause.
                    If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then
                        MP3_PlayNext()
                    Else
                        ToolStripMenuItem_Pause_Click(Nothing, Nothing)
                    End If
                Case Keys.Up
                    If MP3_Player Is Nothing Then Exit Sub
                    ' The step is based on the engine's current volume, e.g. 0.95 + 0.1 = 1.05,
                    ' clamped to 1, and shown as "100%".
                    PRV_Volume = MP3_Player.SoundVolume + 0.1
                    If PRV_Volume > 1 Then PRV_Volume = 1
                    MP3_Player.SoundVolume = PRV_Volume
                    Label_Time.Text = Convert.ToInt16(PRV_Volume * 100) & "%"
                    ' The percentage stays visible for five Timer_MP3 ticks before the countdown
                    ' replaces it.
                    PRV_VolumeShow = 5
                Case Keys.Down
                    If MP3_Player Is Nothing Then Exit Sub
                    PRV_Volume = MP3_Player.SoundVolume - 0.1
                    If PRV_Volume < 0.0 Then PRV_Volume = 0.0
                    MP3_Player.SoundVolume = PRV_Volume
                    Label_Time.Text = Convert.ToInt16(PRV_Volume * 100) & "%"
                    PRV_VolumeShow = 5
                Case Keys.Right
                    If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then Exit Sub
                    ' Seek forward 5000 ms, stopping at the track length, e.g. position 198000 of
                    ' 200000 lands on 200000.
                    x_NeW = MP3_PlayerD.PlayPosition + 5000
                    If x_NeW > MP3_PlayerD.PlayLength Then x_NeW = MP3_PlayerD.PlayLength
                    MP3_PlayerD.PlayPosition = x_NeW
                Case Keys.Left
                    If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then Exit Sub
                    x_NeW = MP3_PlayerD.PlayPosition - 5000
                    ' Seeking back never goes below 1 ms, so a rewind near the start restarts the
                    ' track.
                    If x_NeW < 1 Then x_NeW = 1
                    MP3_PlayerD.PlayPosition = x_NeW
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Applies FRM_Height and FRM_Width. In mini width the track label is hidden; otherwise it
    ''' stretches up to 4 pixels before the playlist icon, so it must run again after any width
    ''' change.
    ''' </summary>
    Public Sub setWindowSize()
        Me.Height = FRM_Height
        Me.Width = FRM_Width
        If FRM_Width = FRM_WidthMini Then
            Label_Music.Visible = False
        Else
            Label_Music.Visible = True
            Label_Music.Width = IMG_Playlist.Location.X - Label_Music.Location.X - 4
        End If
    End Sub

    Private Sub Form_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Global
        Dim x_GLB As String = ""
        Dim y_GLB As String = ""
        ' Mono raises Load again when ShowInTaskbar recreates the handle: run it once.
        Static x_Loaded As Boolean
        ' Static persists across calls, so only the first Load event runs the initialization.
        If x_Loaded Then Exit Sub
        x_Loaded = True

        '==========================================
        ' Initialize application data
        '==========================================
        Init_PRG_Data(Application.ExecutablePath)
        
        '==========================================
        ' Username has admin rights?
        '==========================================
        If Not Admin_Rights_Check() Then
            ' Skipping to omitProgram still clears PRG_Loading, and then Application.Exit runs
            ' because PRG_Exit is set.
            PRG_Exit = True
            GoTo omitProgram
        End If

        '==========================================
        ' Initialize player data
        '==========================================
        Init_Player_Data()

        '==========================================
        ' Initialize Visual stuffs
        '==========================================
        'The form must be invisible
        Me.Opacity = 0.0

        'Make sure you have the latest data
        Load_Background(Me.BackgroundImage, PIC_Background_Main)
        ' The form and the context menu both get their background from the stored images.
        Load_Background(CMS_Music.BackgroundImage, PIC_Background_Menu)

        'Global colors
        Label_Music.ForeColor = Color.FromArgb(COLOR_Main)
        Label_Time.ForeColor = Color.FromArgb(COLOR_Main)

        '==========================================
        'Menu items
        '==========================================
        With ToolStripMenuItem_About
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_CkUpd
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_Config
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_Exit
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_Help
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_Pause
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_Play
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_Rescan
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_SizeMax
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_SizeMini
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_SizeNormal
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_Skip
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_Stop
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        With ToolStripMenuItem_Window
            .ForeColor = Color.FromArgb(COLOR_Menu)
        End With
        Label_Music.BackColor = Color.Transparent

        '==========================================
        ' Read config from disk
        '==========================================
        x_GLB = Config_Read("positionX")
        y_GLB = Config_Read("positionY")
        ' "N" selects normal width and "M" mini; any other value, including the "E" written by
        ' SizeMax, gives the maximum width.
        If Config_Read("windowMode") = "N" Then
            FRM_Width = FRM_WidthNormal
        ElseIf Config_Read("windowMode") = "M" Then
            FRM_Width = FRM_WidthMini
        Else
            FRM_Width = FRM_WidthMax
        End If

        '==========================================
        ' Adjust positions
        '==========================================

        setWindowSize()

        ' Without a saved position, the window goes near the top-right corner: 80 pixels left of
        ' the working-area edge and 2 pixels from the top.
        If x_GLB = "" Or y_GLB = "" Then
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 80, 2)
        Else
            Me.Location = New Point(Convert.ToInt16(x_GLB), Convert.ToInt16(y_GLB))
        End If
        ' Keeps the saved position inside the primary screen's working area, e.g. a width of 1920,
        ' X of 1900 and window width of 300 become X = 1620.
        If Me.Location.X + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, Me.Location.Y)
        End If
        If Me.Location.Y + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Location = New Point(Me.Location.X, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
        End If
        ' Always-on-top unless "onTop" is explicitly "N"; the taskbar button only when
        ' "showInTaskbar" is explicitly "Y".
        If Config_Read("onTop") = "N" Then
            Me.TopMost = False
        Else
            Me.TopMost = True
        End If
        If Config_Read("showInTaskbar") = "Y" Then
            Me.ShowInTaskbar = True
        Else
            Me.ShowInTaskbar = False
        End If

        '==========================================
        ' Misc.
        '==========================================
        If Config_Read("coverShow") = "N" Then
            DAT_Cover_Show = False
        Else
            DAT_Cover_Show = True
        End If
        DAT_Cover_Pos = Config_Read("coverPos")
        ' Any position other than the four corner codes falls back to bottom-right.
        If Not (DAT_Cover_Pos = "TL" Or DAT_Cover_Pos = "TR" Or DAT_Cover_Pos = "BL" Or DAT_Cover_Pos = "BR") Then DAT_Cover_Pos = "BR"
        ' Cover display time defaults to 5 when unset or not an integer.
        If Config_Read("coverTime") = "" Then
            DAT_Cover_Time = 5
        Else
            Try
                DAT_Cover_Time = Convert.ToInt32(Config_Read("coverTime"))
            Catch ex As Exception
                DAT_Cover_Time = 5
            End Try
        End If

        '==========================================
        ' Titles
        '==========================================
        NotifyIcon_Music.Text = PRG_Title
        Me.Text = PRG_Title

        '==========================================
        ' Change labels contents
        '==========================================

        Label_Music.Text = "INITIALIZING, PLEASE WAIT"
        Label_Time.Text = "00:00"

        '==========================================
        ' Force update
        '==========================================

        Me.Update()
        setWindowSize()
        Application.DoEvents()

        '==========================================
        ' Call ToolTips
        '==========================================
        Set_Tooltip(IMG_Playlist, "Load and manage playlist")
        Set_Tooltip(IMG_BlockSong, "Don't play again this song")
        Set_Tooltip(IMG_Play, "Play")
        Set_Tooltip(IMG_Pause, "Pause")
        Set_Tooltip(IMG_Stop, "Stop")
        Set_Tooltip(IMG_Prev, "Prev")
        Set_Tooltip(IMG_Next, "Next")
        Set_Tooltip(IMG_Close, "Minimize to systray")
        Set_Tooltip(IMG_Prg, PRG_Title)

        '==========================================
        ' Show it! Slowly...
        '==========================================
        Me.Show()
        ' The form was made fully transparent above; this raises opacity to 1.0 after Show.
        fadeForm(Me, 1.0, 5)

        '==========================================
        ' Check for existence of blacklist and playlist files
        ' Load data and play first track
        '==========================================
        If Not File.Exists(DAT_MP3Dir) Then GoTo noPlaylist

        If Config_Read("scanStartup") = "Y" Then
            DAT_ScanDir = True
        Else
            DAT_ScanDir = False
        End If
        If Config_Read("shuffleStartup") = "Y" Then
            DAT_Shuffle = True
        Else
            DAT_Shuffle = False
        End If
        ' A rescan runs at startup if either option is on; it happens before loading so the loaded
        ' playlist is the fresh one.
        If DAT_ScanDir = True Or DAT_Shuffle = True Then scanPlaylistDirs()
        LoadMusicPlaylist()
        LoadMusicBlacklist()

' Reached both with and without a playlist; the second File.Exists check below decides whether the
' welcome message and config screen appear.
noPlaylist:

        '==========================================
        ' Program checks for updates?
        '==========================================
        PRG_CheckUpdates(False)

        '==========================================
        ' Download extra files? (Only if there are)
        '==========================================
        WEB_Verify_MD5_EXE()

        '==========================================
        ' Check for donating license
        '==========================================
        Donate_Check(PRG_Donate_Days)
        ' Paid-only settings are applied only when the license check leaves PRG_Donate false.
        If Not PRG_Donate Then Donate_Set()

        '==========================================
        ' Check for playlist existence. If it doesn't
        '   exists the show config so the user can
        '   set the music location
        '==========================================
        If Not File.Exists(DAT_MP3Dir) Then
            my_MsgBox("Welcome! To add music simply select the directories in the playlist management of the options screen." & vbCrLf & vbCrLf & _
                             "Remember: to access again the options section, right click on the program window and select 'options'.", MessageBoxIcon.Information)
            Show_Config(False)
        End If

        '==========================================
        ' Show help
        '==========================================
        If Config_Read("showHelp") <> "N" Then
            ' Help is shown unless "showHelp" is explicitly "N".
            Form_Help.Show()
        End If

        '==========================================
        ' Update label status
        '==========================================
        Label_Music.Text = PRG_Title

' Both normal completion and a failed rights check end here.
omitProgram:
        '==========================================
        ' Initialization passed without any problem
        '==========================================
        PRG_Loading = False
        If PRG_Exit = True Then
            Try
                Application.Exit()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Public Sub Donate_Set()
        ' Place here any paid only setting
    End Sub

    ''' <summary>
    ''' Runs in two phases, each tick disabling the timer and re-enabling it only when x_GLB is
    ''' still true, with a 30-second interval after the first tick. First it tries WEB_CheckUpdate
    ''' until it succeeds or more than 10 ticks have passed. Then it waits for a network or more
    ''' than 5 total ticks, runs tracking and the donation recheck once, and stops.
    ''' </summary>
    Private Sub Timer_Update_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Update.Tick
        Dim x_GLB As Boolean
        Dim x_CK As Boolean

        Try
            Timer_Update.Enabled = False
            Timer_Update.Interval = 30000
            x_GLB = True

            'Launch limiter for max tries
            GLB_Timer_CK_count += 1

            'Only execute routine on first time
            If GLB_Timer_CK_onlyStats Then
                'Not updated? Check for internet connection
                If My.Computer.Network.IsAvailable Or GLB_Timer_CK_count > 5 Then
                    ' Clearing x_GLB here leaves the timer disabled for good after this tick.
                    x_GLB = False

                    'Track application
                    GA_Track_APP()

                    If Not PRG_Freeware Then
                        ' Enabled by user
                        If PRG_Donate_Last_State = "E" Or PRG_Donate_Last_State = "" Then
                            x_CK = PRG_Donate
                            Donate_Check(PRG_Donate_Days)
                            ' Donate_Set runs only when the recheck changed PRG_Donate.
                            If x_CK <> PRG_Donate Then Donate_Set()
                        End If
                    End If
                End If
            Else
                'Set next check for Max tries
                If WEB_CheckUpdate(True, Nothing) Then
                    'No tries at 1st
                    GLB_Timer_CK_onlyStats = True
                Else
                    ' Failed checks retry every 30 seconds until the count passes 10.
                    If GLB_Timer_CK_count > 10 Then
                        'No more checking
                        GLB_Timer_CK_onlyStats = True
                    End If
                End If
            End If

            Timer_Update.Enabled = x_GLB
        Catch ex As Exception
            GA_Report_ERR("Timer_Update_Tick_" & ex.Message)
            Update_LOG("ERROR [Timer_Update_Tick] [" & ex.Message & "]")
        End Try
    End Sub

    ''' <summary>
    ''' Exits the program when Timer_Close fires, with PRG_Exit set first.
    ''' </summary>
    Private Sub Timer_Close_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Close.Tick
        Try
            PRG_Exit = True
            Application.Exit()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Polls the current sound. It disables itself on entry and re-enables at the end, and exits
    ''' without re-enabling when there is no engine or sound. A finished sound starts the next
    ''' track, and MP3_PlayNext restarts the timer through its own direct call.
    ''' </summary>
    Private Sub Timer_MP3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_MP3.Tick
        Timer_MP3.Enabled = False
        ' Stop and a failed engine creation both end the polling here, until MP3_PlayNext calls
        ' this method again.
        If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then Exit Sub
        If MP3_PlayerD.Finished Then
            MP3_PlayNext()
            Exit Sub
        Else
            If MP3_Player.IsCurrentlyPlaying(MP3_PlayingFile) Then
                PRV_VolumeShow -= 1
                ' While the volume countdown runs, the timer keeps going but the time label is
                ' left untouched.
                If PRV_VolumeShow > 0 Then
                    Timer_MP3.Enabled = True
                    Exit Sub
                Else
                    PRV_VolumeShow = 0
                End If
                If Me.Visible Then
                    Dim x As TimeSpan
                    Dim time As String
                    Try
                        ' Remaining seconds, e.g. length 200000 ms and position 65000 ms give 135
                        ' s, shown as "02:15"; TotalMinutes keeps tracks of an hour or more from
                        ' wrapping, e.g. 3725 s shows "62:05".
                        x = New TimeSpan(0, 0, CInt(MP3_PlayerD.PlayLength / 1000 - MP3_PlayerD.PlayPosition / 1000))
                        time = Int(x.TotalMinutes).ToString.PadLeft(2, "0"c) & ":" & x.Seconds.ToString.PadLeft(2, "0"c)
                        ' Assigning only on change avoids redrawing the label on every tick.
                        If time <> Label_Time.Text Then Label_Time.Text = time
                    Catch ex As Exception
                        Label_Time.Text = "??:??"
                    End Try
                End If
            End If
        End If
        Timer_MP3.Enabled = True
    End Sub

    ''' <summary>
    ''' Rotates the track text with a typewriter effect. In state 0 or 4 it shows title and artist
    ''' and moves to 1 after 30 seconds. State 1 shows the album for 10 seconds and returns to 0.
    ''' State 3, set on pause, shows the text once with a "(paused)" prefix and leaves the timer
    ''' off.
    ''' </summary>
    Private Sub Timer_MusicInfo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_MusicInfo.Tick
        Dim x_Content As String

        Timer_MusicInfo.Enabled = False
        ' The timer was disabled above, so a stopped engine also ends the rotation.
        If MP3_Player Is Nothing Then Exit Sub

        x_Content = ""
        If MP3_Player.IsCurrentlyPlaying(MP3_PlayingFile) Then
            If MP3_PlayerD.Paused Then x_Content = "(paused) "
            Select Case PRV_FadeInfo
                Case 0, 3, 4
                    FadeOutLabel(Label_Music)
                    If DAT_ID3_Artist <> "" Then
                        FadeInLabel(Label_Music, x_Content & DAT_ID3_Name & " (" & DAT_ID3_Artist & ")")
                    Else
                        FadeInLabel(Label_Music, x_Content & DAT_ID3_Name)
                    End If
                    ' A paused track keeps its title on screen; the rotation restarts only when
                    ' resume sets state 4.
                    If PRV_FadeInfo = 3 Then
                        Exit Sub
                    Else
                        Timer_MusicInfo.Interval = 30000
                        PRV_FadeInfo = 1
                        Timer_MusicInfo.Enabled = True
                    End If
                Case 1
                    FadeOutLabel(Label_Music)
                    FadeInLabel(Label_Music, x_Content & DAT_ID3_Album)
                    Timer_MusicInfo.Interval = 10000
                    PRV_FadeInfo = 0
                    Timer_MusicInfo.Enabled = True
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Removes the first character every 25 ms until the label is empty, e.g. a 40-character text
    ''' takes about one second. DoEvents keeps the window responsive, so other events and timers can
    ''' run during the loop.
    ''' </summary>
    Private Sub FadeOutLabel(ByRef my_Label As Label)
        While my_Label.Text <> ""
            my_Label.Text = Mid(my_Label.Text, 2, my_Label.Text.Length - 1)
            Threading.Thread.Sleep(25)
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Shows growing right-hand parts of the text, one character per 10 ms, e.g. "BC" then "ABC",
    ''' so the text slides in from the right.
    ''' </summary>
    Private Sub FadeInLabel(ByRef my_Label As Label, ByVal my_Text As String)
        Dim cnt As Integer

        For cnt = 1 To my_Text.Length
            my_Label.Text = Microsoft.VisualBasic.Strings.Right(my_Text, cnt)
            Threading.Thread.Sleep(10)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Fades the engine volume in 0.01 steps every 10 ms: down from PRV_Volume to 0 when muting, or
    ''' up from 0 to PRV_Volume. At full volume that is about 100 steps, or one second, and the UI
    ''' thread waits during it.
    ''' </summary>
    Private Sub MP3_FadeVolume(Optional ByVal my_Mute As Boolean = True)
        Dim z As Double
        If MP3_Player Is Nothing Then Exit Sub
        If my_Mute Then
            z = PRV_Volume
            While z >= 0.0
                Threading.Thread.Sleep(10)
                MP3_Player.SoundVolume = z
                z -= 0.01
            End While
            ' Floating-point steps can stop just above zero, so the end value is set exactly.
            MP3_Player.SoundVolume = 0.0
        Else
            For z = 0.0 To PRV_Volume Step 0.01
                Threading.Thread.Sleep(10)
                MP3_Player.SoundVolume = z
            Next
            ' The For loop can end a step short of PRV_Volume, so the target is set exactly.
            MP3_Player.SoundVolume = PRV_Volume
        End If
    End Sub

    ''' <summary>
    ''' Play starts the next track when nothing is loaded and resumes a paused track; an already
    ''' playing track is left alone.
    ''' </summary>
    Private Sub ToolStripMenuItem_Play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Play.Click, IMG_Play.Click
        If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then
            MP3_PlayNext()
        Else
            If MP3_PlayerD.Paused Then
                Set_NotifyIconTitle(NotifyIcon_Music, DAT_SYSTRAY_Title)
                ' Resume unpauses first and then fades in; pausing does the reverse, so the volume
                ' is at 0 while paused.
                MP3_Player.SetAllSoundsPaused(False)
                MP3_FadeVolume(False)
                ' State 4 makes Timer_MusicInfo_Tick redraw the title and restart the rotation.
                PRV_FadeInfo = 4
                Timer_MusicInfo_Tick(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles pause. Pausing fades the cover and the volume first, marks the tray title, and sets
    ''' state 3 so the track text is redrawn with the "(paused)" prefix.
    ''' </summary>
    Private Sub ToolStripMenuItem_Pause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Pause.Click, IMG_Pause.Click
        If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then Exit Sub
        If MP3_PlayerD.Paused Then
            Set_NotifyIconTitle(NotifyIcon_Music, DAT_SYSTRAY_Title)
            MP3_Player.SetAllSoundsPaused(False)
            MP3_FadeVolume(False)
            PRV_FadeInfo = 4
            Timer_MusicInfo_Tick(Nothing, Nothing)
        Else
            If Form_Cover.Visible Then Form_Cover.FadeNow()
            Set_NotifyIconTitle(NotifyIcon_Music, DAT_SYSTRAY_Title & " (paused)")
            MP3_FadeVolume()
            MP3_Player.SetAllSoundsPaused(True)
            PRV_FadeInfo = 3
            Timer_MusicInfo_Tick(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Skip and previous both fade the cover and the volume out before the new track replaces the
    ''' engine.
    ''' </summary>
    Private Sub ToolStripMenuItem_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Skip.Click, IMG_Next.Click
        If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then Exit Sub
        If Form_Cover.Visible Then Form_Cover.FadeNow()
        MP3_FadeVolume()
        MP3_PlayNext()
    End Sub

    Private Sub ToolStripMenuItem_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Prev.Click, IMG_Prev.Click
        If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then Exit Sub
        If Form_Cover.Visible Then Form_Cover.FadeNow()
        MP3_FadeVolume()
        MP3_PlayPrev()
    End Sub

    ''' <summary>
    ''' Stop fades out, then disposes and clears the engine so other handlers see nothing playing.
    ''' The timers are stopped first so they do not poll an engine that is being disposed.
    ''' </summary>
    Public Sub ToolStripMenuItem_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Stop.Click, IMG_Stop.Click
        If Not MP3_Player Is Nothing Then
            Timer_MP3.Enabled = False
            Timer_MusicInfo.Enabled = False
            MP3_FadeVolume()
            MP3_Player.StopAllSounds()
            MP3_Player.Dispose()
            MP3_Player = Nothing
            If Form_Cover.Visible Then Form_Cover.FadeNow()
            MP3_PlayingFile = ""
            MP3_Playing = ""
            ' The label falls back to the window title, which Load set to PRG_Title.
            Label_Music.Text = Me.Text
            Label_Time.Text = "00:00"
        End If
    End Sub

    Private Sub ToolStripMenuItem_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Config.Click
        Show_Config(True)
    End Sub

    Private Sub ToolStripMenuItem_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Exit.Click
        ' PRG_Exit is set before stopping so code that runs during shutdown can tell an exit from
        ' a plain stop.
        PRG_Exit = True
        ToolStripMenuItem_Stop_Click(Nothing, Nothing)
        fadeForm(Me, 0.0, 5)
        Application.Exit()
    End Sub

    Private Sub ToolStripMenuItem_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_About.Click
        Try
            Form_About.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves the window with the cursor while the left button is held, restarting itself each tick
    ''' until MouseUp disables it. Docked Config and Playlist windows follow the main window.
    ''' </summary>
    Private Sub Timer_POS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_POS.Tick
        Dim x As Integer
        Dim y As Integer

        Timer_POS.Enabled = False
        x = Cursor.Position.X - PRV_DeltaX
        y = Cursor.Position.Y - PRV_DeltaY

        ' The window is kept inside the primary working area only with a single monitor; with
        ' several monitors it may be dragged anywhere.
        If SystemInformation.MonitorCount = 1 Then
            If x < 0 Then
                x = 0
            ElseIf x + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
                x = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
            End If

            If y < 0 Then
                y = 0
            ElseIf y + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                y = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
            End If
        End If

        Me.Location = New Point(x, y)

        If Form_Config.Visible Then
            'New position (fixed to the main window)
            If y + Form_Config.Height + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                y = y - 1 - Form_Config.Height
            Else
                y = y + Me.Height + 1
            End If
            If x + Form_Config.Width > Screen.PrimaryScreen.WorkingArea.Width Then
                x = Screen.PrimaryScreen.WorkingArea.Width - Form_Config.Width
            End If

            Form_Config.Location = New Point(x, y)
        End If

        If Form_Playlist.Visible Then
            'Align Pos with main window
            x = Me.Location.X + Me.Width - Form_Playlist.Width
            y = Me.Location.Y

            'New position
            If x < 0 Then x = 0
            If y + Form_Playlist.Height + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                y = y - 1 - Form_Playlist.Height
            Else
                y = y + Me.Height + 1
            End If

            Form_Playlist.Location = New Point(x, y)
        End If

        Timer_POS.Enabled = True
    End Sub

    Private Sub Form_Main_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, IMG_Prg.MouseDown, Label_Time.MouseDown, Label_Music.MouseDown
        ' Dragging starts from the form background, the program icon or either label.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            PRV_DeltaX = Cursor.Position.X - Me.Location.X
            PRV_DeltaY = Cursor.Position.Y - Me.Location.Y
            Timer_POS.Enabled = True
        End If
    End Sub

    Private Sub Form_Main_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, IMG_Prg.MouseUp, Label_Time.MouseUp, Label_Music.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer_POS.Enabled = False
            ' The position is saved only on release. Form_Main_Load reads it back through Int16.
            Config_Save("positionX", Me.Location.X.ToString)
            Config_Save("positionY", Me.Location.Y.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Records in FRM_Config_ShowCFG how the config window was opened before showing it; the
    ''' welcome path passes False and the Options menu passes True.
    ''' </summary>
    Public Sub Show_Config(ByVal showCFG As Boolean)
        If showCFG Then
            FRM_Config_ShowCFG = True
        Else
            FRM_Config_ShowCFG = False
        End If
        Form_Config.Show()
    End Sub

    Private Sub ToolStripMenuItem_Rescan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Rescan.Click, ToolStripMenuItem_Shuffle.Click
        ' The handler is shared: the sender decides whether a directory rescan or a reshuffle
        ' runs, and exactly one flag ends up true.
        DAT_ScanDir = (sender Is ToolStripMenuItem_Rescan)
        DAT_Shuffle = (sender Is ToolStripMenuItem_Shuffle)

        DAT_Shuffle_Current = DAT_Shuffle
        scanPlaylistDirs()
        ' DAT_Shuffle_Current is true only during the scan started here.
        DAT_Shuffle_Current = False
        ' After a shuffle the saved position no longer matches the order, so the next track starts
        ' right away.
        If DAT_Shuffle Then MP3_PlayNext()
    End Sub

    ''' <summary>
    ''' Steps back by writing a position to "_lastPlayed" and letting MP3_PlayNext advance from it.
    ''' With n stored, index n-1 is playing, so index n-2 is tested first and then earlier ones,
    ''' skipping missing or blacklisted files. E.g. n = 5 tests index 3, stores 3, and MP3_PlayNext
    ''' then plays index 3.
    ''' </summary>
    Public Sub MP3_PlayPrev()
        Dim x_NeW As Double = 0

        Try
            x_NeW = Convert.ToDouble(Config_Read(PLS_Current & "_lastPlayed", PLS_LastPlayed))
        Catch ex As Exception
            x_NeW = 0
        End Try

        x_NeW -= 2
        ' Index 0 is never tested here; when the search reaches 0, position 0 is stored and
        ' MP3_PlayNext searches forward from the first track.
        While x_NeW > 0

            ' File exists?
            If File.Exists(MP3_Playlist(x_NeW)) Then
                ' Exit from Loop if track isn't on blacklist
                If MP3_Blacklist.Count > 0 Then
                    ' Blacklist entries are joined between pipes so only a whole path matches,
                    ' e.g. "|a.mp3|b.mp3|" contains "|b.mp3|" but not "|b.mp|".
                    Dim x_GLB As String = "|" & Join(MP3_Blacklist.ToArray, "|") & "|"
                    'Not found?
                    If Not (x_GLB.Contains("|" & MP3_Playlist(x_NeW) & "|")) Then Exit While
                Else
                    'No blacklist items, exit loop
                    Exit While
                End If
            End If

            ' Continue looping
            x_NeW -= 1
            Application.DoEvents()
        End While
        If x_NeW <= 0 Then x_NeW = 0

        'Save last played
        Config_Save(PLS_Current & "_lastPlayed", x_NeW, PLS_LastPlayed)

        'Play next
        MP3_PlayNext()
    End Sub

    ''' <summary>
    ''' Plays the track after the one stored in "_lastPlayed", skipping files that are missing or
    ''' blacklisted. The stored value is 1-based: a value of n means MP3_Playlist(n - 1) is playing.
    ''' Past the end of the list it rescans with shuffle and searches the new order from its start
    ''' the same way. The engine is created anew for each track.
    ''' </summary>
    Public Sub MP3_PlayNext()
        Dim MID3 As UltraID3
        Dim x_Wrapped As Boolean = False

        ' An unset position starts at 0, so the first track considered is index 0.
        If Config_Read(PLS_Current & "_lastPlayed", PLS_LastPlayed) = "" Then Config_Save(PLS_Current & "_lastPlayed", "0", PLS_LastPlayed)
searchTrack:
        If MP3_Playlist Is Nothing Then MP3_Playlist = New ArrayList
        If MP3_Playlist.Count = 0 Then
            my_MsgBox("No music found! To add music, simply select the directories in the playlist management (config screen).", MessageBoxIcon.Exclamation)
            Show_Config(False)
            ' The count is checked again after Show_Config; with an empty list nothing plays.
            If MP3_Playlist.Count = 0 Then Exit Sub
        End If

        If MP3_Blacklist Is Nothing Then MP3_Blacklist = New ArrayList

        'Go next file
        Dim x_NeW As Double = 0

        Try
            x_NeW = Convert.ToDouble(Config_Read(PLS_Current & "_lastPlayed", PLS_LastPlayed))
        Catch ex As Exception
            x_NeW = 0
        End Try

        ' Advances from the stored position to the first playable track, e.g. stored 3 tests index
        ' 3, the fourth item, then 4 and so on. The loop ends with x_NeW one past the count when
        ' every later track is missing or blacklisted.
        Do
            x_NeW += 1

            'Check item
            If x_NeW > MP3_Playlist.Count Then Exit Do

            ' File exists?
            If File.Exists(MP3_Playlist(x_NeW - 1)) Then
                ' Exit from Loop if track isn't on blacklist
                If MP3_Blacklist.Count > 0 Then
                    Dim x_GLB As String = "|" & Join(MP3_Blacklist.ToArray, "|") & "|"
                    'Not found?
                    If Not (x_GLB.Contains("|" & MP3_Playlist(x_NeW - 1) & "|")) Then Exit Do
                Else
                    'No blacklist items, exit loop
                    Exit Do
                End If
            End If

            Application.DoEvents()
        Loop

        If x_NeW > MP3_Playlist.Count Then
            'Scan and restart
            DAT_ScanDir = False
            ' Only the order changes here: DAT_ScanDir is false, so the directories are not
            ' scanned again.
            DAT_Shuffle = True
            scanPlaylistDirs()
            x_NeW = 1
            ' The shuffle set "_lastPlayed" back to 0, so the new order is searched from its start
            ' like the old one, once.
            If Not x_Wrapped Then x_Wrapped = True : GoTo searchTrack
        End If

        'No file exists? Then rescan all dirs
        If Not File.Exists(MP3_Playlist(x_NeW - 1)) Then
            DAT_ScanDir = True
            DAT_Shuffle = True
            scanPlaylistDirs()

            If MP3_Playlist.Count = 0 Then
                my_MsgBox("No music found! To add music, simply select the directories in the playlist management (config screen).", MessageBoxIcon.Exclamation)
                Show_Config(False)
                If MP3_Playlist.Count = 0 Then Exit Sub
            End If
            x_NeW = 1
        End If

        'Save last played
        Config_Save(PLS_Current & "_lastPlayed", x_NeW, PLS_LastPlayed)

        'Check for multimedia control
        If Not MP3_Player Is Nothing Then
            ' The old engine is faded only when its volume is exactly 1.0; skip and previous have
            ' already faded it to 0.
            If MP3_Player.SoundVolume = 1.0 Then MP3_FadeVolume()
            MP3_Player.StopAllSounds()
            MP3_Player.Dispose()
            MP3_Player = Nothing
        End If

        'Add data to ID3
        MID3 = New UltraID3
        Try
            MID3.Read(MP3_Playlist(x_NeW - 1))
            DAT_ID3_Name = MID3.ID3v23Tag.Title
            If DAT_ID3_Name = "" Then DAT_ID3_Name = MID3.ID3v1Tag.Title
            If DAT_ID3_Name = "" Then DAT_ID3_Name = Path.GetFileNameWithoutExtension(MP3_Playlist(x_NeW - 1))

            DAT_ID3_Artist = MID3.ID3v23Tag.Artist
            If DAT_ID3_Artist = "" Then DAT_ID3_Artist = MID3.ID3v1Tag.Artist

            DAT_ID3_Album = MID3.ID3v23Tag.Album
            If DAT_ID3_Album = "" Then DAT_ID3_Album = MID3.ID3v1Tag.Album
            If DAT_ID3_Album = "" Then DAT_ID3_Album = Path.GetDirectoryName(MP3_Playlist(x_NeW - 1))
        Catch ex As Exception
            GA_Report_ERR("MP3_PlayNext.ID3 [" & ex.Message & "]")
            Update_LOG("ERROR: [MP3_PlayNext:ID3] " & ex.Message)
            ' If the tag read fails, the title and album come from the path; if that also fails,
            ' all three are cleared so old track text is not shown.
            Try
                DAT_ID3_Name = Path.GetFileNameWithoutExtension(MP3_Playlist(x_NeW - 1))
                DAT_ID3_Artist = ""
                DAT_ID3_Album = Path.GetDirectoryName(MP3_Playlist(x_NeW - 1))
            Catch ex2 As Exception
                DAT_ID3_Name = ""
                DAT_ID3_Artist = ""
                DAT_ID3_Album = ""
            End Try
        End Try

        'Show cover
        If DAT_Cover_Show Then
            ' Any visible cover is faded first, and Form_Cover is shown for every track, even when
            ' COVER_CurrentPictureFrame is Nothing.
            If Form_Cover.Visible Then Form_Cover.FadeNow()
            Try
                COVER_PictureFrames = MID3.ID3v23Tag.Frames.GetFrames(MultipleInstanceFrameTypes.AttachedPicture)
                If COVER_PictureFrames.Count > 0 Then
                    COVER_CurrentPictureFrame = COVER_PictureFrames.Item(0)
                Else
                    COVER_CurrentPictureFrame = Nothing
                End If
            Catch ex As Exception
                GA_Report_ERR("MP3_PlayNext.Cover [" & ex.Message & "]")
                Update_LOG("ERROR: [MP3_PlayNext:Cover] " & ex.Message)
                COVER_CurrentPictureFrame = Nothing
            End Try
            Form_Cover.Show()
        End If

        MID3 = Nothing

        'Now check if file exists. Then create new player
        If File.Exists(MP3_Playlist(x_NeW - 1)) Then
            Try
                ' Tray text shows the 1-based position and the list size, e.g. "[4] / [120]".
                DAT_SYSTRAY_Title = PRG_Title & " | [" & x_NeW & "] / [" & MP3_Playlist.Count & "]"
                Set_NotifyIconTitle(NotifyIcon_Music, DAT_SYSTRAY_Title)
                MP3_Player = New IrrKlang.ISoundEngine
                ' Plays the file once without looping and not paused, then fades it in from 0 up
                ' to PRV_Volume.
                MP3_PlayerD = MP3_Player.Play2D(MP3_Playlist(x_NeW - 1), False, False)
                MP3_FadeVolume(False)

                MP3_PlayingFile = MP3_Playlist(x_NeW - 1)
                MP3_Playing = Path.GetFileNameWithoutExtension(MP3_Playlist(x_NeW - 1))

                ' Calling both tick handlers directly starts the time display and the title
                ' rotation; Timer_MP3 re-enables itself from there.
                PRV_FadeInfo = 0
                Timer_MP3_Tick(Nothing, Nothing)
                Timer_MusicInfo_Tick(Nothing, Nothing)
            Catch ex As Exception
                GA_Report_ERR("MP3_PlayNext.ISoundEngine [" & ex.Message & "]")
                Update_LOG("ERROR: [MP3_PlayNext:ISoundEngine] " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws only a 1-pixel black frame; Width - 1 and Height - 1 keep the right and bottom lines
    ''' inside the client area.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends the current path to the blacklist file, reloads the list so the skip search sees it,
    ''' then skips to the next track.
    ''' </summary>
    Private Sub IMG_BlockSong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IMG_BlockSong.Click
        Dim WRT As StreamWriter

        If Not MP3_Player Is Nothing Then
            WRT = New StreamWriter(DAT_Blacklist, True)
            WRT.WriteLine(MP3_PlayingFile)
            WRT.Close()

            LoadMusicBlacklist()

            ToolStripMenuItem_Next_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub ToolStripMenuItem_CkUpd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_CkUpd.Click
        WEB_CheckUpdate(False, Nothing)
    End Sub

    Private Sub ToolStripMenuItem_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Help.Click
        Form_Help.Show()
    End Sub

    Private Sub IMG_Playlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IMG_Playlist.Click
        Form_Playlist.Show()
    End Sub

    Private Sub ToolStripMenuItem_SizeMini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_SizeMini.Click
        Config_Save("windowMode", "M")
        FRM_Width = FRM_WidthMini
        setWindowSize()
    End Sub

    Private Sub ToolStripMenuItem_SizeNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_SizeNormal.Click
        Config_Save("windowMode", "N")
        FRM_Width = FRM_WidthNormal
        setWindowSize()
    End Sub

    Private Sub ToolStripMenuItem_SizeMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_SizeMax.Click
        Config_Save("windowMode", "E")
        FRM_Width = FRM_WidthMax
        setWindowSize()
    End Sub

    Private Sub ToolStripMenuItem_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Donate.Click
        Form_Donate.Show()
    End Sub

    ''' <summary>
    ''' A left click on the tray icon shows the window and brings it to the front by briefly making
    ''' it topmost. Topmost is then set back to the "onTop" setting.
    ''' </summary>
    Private Sub NotifyIcon_Music_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon_Music.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Visible = True
            Me.TopMost = True
            Application.DoEvents()
            If Config_Read("onTop") = "N" Then Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Closing only hides the window; a balloon tip of 2000 ms shows the program is still running
    ''' in the tray.
    ''' </summary>
    Private Sub IMG_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IMG_Close.Click
        Me.Visible = False
        With NotifyIcon_Music
            .BalloonTipTitle = PRG_Name & " is still here :)"
            .BalloonTipIcon = ToolTipIcon.Info
            .BalloonTipText = " "
            .ShowBalloonTip(2000)
        End With
    End Sub

End Class
