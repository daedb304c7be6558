Imports System.Drawing.Imaging

Public Class Form_MP3

    '  d888888b .d8888. d8888b. 
    '`~~88~~~' 88'  YP 88  `8D 
    '   88    `8bo.   88oodD' 
    '   88      `Y8b. 88~~~   
    '   88    db   8D 88      
    '   YP    `8888Y' 88      

    Public MP3_Player As IrrKlang.ISoundEngine
    Public MP3_PlayerD As IrrKlang.ISound
    Dim MP3_Playing As String = ""
    Dim MP3_PlayingFile As String = ""
    Dim PRV_FadeInfo As Integer = 0                                                         'Se settato a 1 allora cambia della descrizione del brano
    Dim PRV_Volume As Double = 1                                                            'Volume da applicare. Normalmente è 1
    Dim PRV_VolumeShow As Integer                                                           'Quanto tempo mostrare il volume, in secondi

    Dim FRM_MousePos As Point                                                               'Salva la posizione del mouse all'interno della finestra, per il drag&drop
    Public FRM_Height As Integer = 20
    Public FRM_Width As Integer = FRM_WidthMax

    Public COVER_PictureFrames As HundredMilesSoftware.UltraID3Lib.ID3FrameCollection
    Public COVER_CurrentPictureFrame As HundredMilesSoftware.UltraID3Lib.ID3PictureFrame

    '  .o88b. db    db d8888b. 
    ' d8P  Y8 88    88 88  `8D 
    ' 8P      88    88 88oobY' 
    ' 8b      88    88 88`8b   
    ' Y8b  d8 88b  d88 88 `88. 
    '  `Y88P' ~Y8888P' 88   YD 

    Public Sub Form_MP3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp, IMG_Play.KeyUp, IMG_Pause.KeyUp, IMG_Skip.KeyUp, IMG_Stop.KeyUp, IMG_Playlist.KeyUp, IMG_Prg.KeyUp
        Dim my_Pos As Double = 0                                                            'valore temporaneo per la posizione

        ' Handled for the form and every picture box, so the keys work whichever control has
        ' focus.
        Select Case e.KeyCode

            Case Keys.Space                                                                 'Play / pausa
                If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then
                    MP3_PlayNext()
                Else
                    ToolStripMenuItem_Pause_Click(Nothing, Nothing)
                End If

            Case Keys.Up                                                                    'Alza il volume
                If Not MP3_Player Is Nothing Then
                    ' Volume moves by 0.1 within 0 to 1. The label shows it as a percentage, e.g.
                    ' 0.7 shows "70%", and PRV_VolumeShow holds it on screen.
                    PRV_Volume = MP3_Player.SoundVolume + 0.1
                    If PRV_Volume > 1 Then PRV_Volume = 1
                    MP3_Player.SoundVolume() = PRV_Volume
                    Label_Time.Text = Convert.ToInt16(PRV_Volume * 100) & "%"
                    PRV_VolumeShow = 5
                End If

                '#####

            Case Keys.Down                                                                  'Abbassista il volume
                If Not MP3_Player Is Nothing Then
                    PRV_Volume = MP3_Player.SoundVolume() - 0.1
                    If PRV_Volume < 0 Then PRV_Volume = 0
                    MP3_Player.SoundVolume() = PRV_Volume
                    Label_Time.Text = Convert.ToInt16(PRV_Volume * 100) & "%"
                    PRV_VolumeShow = 5
                End If

                '#####

            Case Keys.Right                                                                 'Avanzo veloce di 5 secondi
                If Not MP3_Player Is Nothing And Not MP3_PlayerD Is Nothing Then
                    ' Positions are in milliseconds, so 5000 is 5 s. The result is clamped to the
                    ' track length.
                    my_Pos = CLng(MP3_PlayerD.PlayPosition) + 5000
                    If my_Pos > MP3_PlayerD.PlayLength Then my_Pos = MP3_PlayerD.PlayLength
                    MP3_PlayerD.PlayPosition() = my_Pos
                End If

                '#####

            Case Keys.Left                                                                  'Riavvolgo di 5 secondi
                If Not MP3_Player Is Nothing And Not MP3_PlayerD Is Nothing Then
                    my_Pos = CLng(MP3_PlayerD.PlayPosition) - 5000
                    ' Rewinding clamps at 1 ms.
                    If my_Pos < 1 Then my_Pos = 1
                    MP3_PlayerD.PlayPosition() = my_Pos
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Applies FRM_Width and FRM_Height. The mini width hides the title. Other widths stretch it to
    ''' 4 px short of the playlist icon, though Label_Music's MaximumSize keeps it at most 365 px.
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


    '  dD     d88888D .d8888. d8888b. 
    ' d8'     YP  d8' 88'  YP 88  `8D 
    ' d8'         d8'  `8bo.   88oobY' 
    ' d8'         d8'     `Y8b. 88`8b   
    ' VP   .    d8' db   8D 88 `88. 
    '  Y888888P d888888P `8888Y' 88   YD 

    Private Sub Form_MP3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Init_PRG_Data(Application.ExecutablePath) : Init_Player_Data()                                                                         'Inizializza le variabili globali

        ' The form stays transparent until fadeForm below, after layout and position are set.
        Me.Opacity = 0

        Load_Background(Me.BackgroundImage, PIC_Background_Main)                            'Carica l'immagine per lo sfondo
        Load_Background(ContextMenuStrip1.BackgroundImage, PIC_Background_Menu)

        Label_Music.ForeColor = Color.FromArgb(COLOR_Main)                                  'Seleziona il colore:
        Label_Time.ForeColor = Color.FromArgb(COLOR_Main)
        ToolStripMenuItem_About.ForeColor = Color.FromArgb(COLOR_Menu)                      'Seleziona il colore:
        ToolStripMenuItem_CkUpd.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_Config.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_Exit.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_Help.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_Pause.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_Play.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_Rescan.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_SizeMax.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_SizeMini.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_SizeNormal.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_Skip.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_Stop.ForeColor = Color.FromArgb(COLOR_Menu)
        ToolStripMenuItem_Window.ForeColor = Color.FromArgb(COLOR_Menu)

        Label_Music.BackColor = Color.Transparent                                           'Imposta le etichette come sfondo:

        ' Stored values must parse as Int16.
        Dim pos_X As String = Config_Read("positionX", "")                                  'Legge la posizione della finestra
        Dim pos_Y As String = Config_Read("positionY", "")

        ' Only "N" and "M" are matched. "E", written by the enlarged menu item, or no value at all
        ' gives the max width.
        If Config_Read("windowMode", "") = "N" Then
            FRM_Width = FRM_WidthNormal
        ElseIf Config_Read("windowMode", "") = "M" Then
            FRM_Width = FRM_WidthMini
        Else
            FRM_Width = FRM_WidthMax
        End If
        ' The width must be set here because the location checks below use Me.Width.
        setWindowSize()

        If pos_X = "" Or pos_Y = "" Then                                                    'Se è la prima volta che apre il programma e la config
            ' On first run the bar goes 80 px in from the right edge of the primary work area and
            ' 2 px from the top.
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 80, 2) 'non esiste, allora mette il programma nell'angolo alto a destra
        Else
            Me.Location = New Point(Convert.ToInt16(pos_X), Convert.ToInt16(pos_Y))
        End If

        ' Only the right and bottom edges are pulled back into the primary work area here.
        If Me.Location.X + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then           'Controlla se il prg e' fuori dallo schermo a orizzontale
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, Me.Location.Y)
        End If

        If Me.Location.Y + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then         'Controlla se il prg e' fuori dallo schermo a verticale
            Me.Location = New Point(Me.Location.X, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
        End If

        ' Any value other than "N" keeps these on; coverShow works the same way.
        If Config_Read("onTop", "") = "N" Then
            Me.TopMost = False
        Else
            Me.TopMost = True
        End If
        If Config_Read("showInTaskbar", "") = "N" Then
            Me.ShowInTaskbar = False
        Else
            Me.ShowInTaskbar = True
        End If

        If Config_Read("coverShow", "") = "N" Then DAT_Cover_Show = False Else DAT_Cover_Show = True    'Copertina: mostrare?
        DAT_Cover_Pos = Config_Read("coverPos", "")                                                     'Copertina: posizione
        ' Unknown corner codes fall back to "BR".
        If Not (DAT_Cover_Pos = "TL" Or DAT_Cover_Pos = "TR" Or DAT_Cover_Pos = "BL" Or DAT_Cover_Pos = "BR") Then DAT_Cover_Pos = "BR"

        ' An empty or unparseable coverTime gives 5.
        If Config_Read("coverTime", "") = "" Then                                           'Copertina: secondi mouse fuori
            DAT_Cover_Time = 5
        Else
            Try
                DAT_Cover_Time = Convert.ToInt32(Config_Read("coverTime", ""))
            Catch ex As Exception
                DAT_Cover_Time = 5
            End Try
        End If

        Me.Text = "Shuffle Music Player v" & PRG_Version
        Label_Music.Text = Me.Text
        Label_Time.Text = "00:00"

        Me.Update()
        setWindowSize()
        Application.DoEvents()
        Me.Show()
        fadeForm(Me, 1, 5)

        ' A missing music directory file means first run: the config screen opens and blocks until
        ' it is closed, and no playlist is loaded.
        If Not IO.File.Exists(DAT_MP3Dir) Then
            MessageBox.Show("Welcome! To add music, simply select the directories in the config screen." & vbNewLine & vbNewLine & _
                            "Remember: to access again che config section, right click on the program window and select 'config'.", PRG_Name, MessageBoxButtons.OK)
            Show_Config(False)
        Else

            ' Only "Y" enables scanning or shuffling at startup. The directories are scanned only
            ' if either is on.
            If Config_Read("scanStartup", "") = "Y" Then                                            'Scan all playlist dirs at startup
                DAT_ScanDir = True
            Else
                DAT_ScanDir = False
            End If
            If Config_Read("shuffleStartup", "") = "Y" Then                                         'Startup shuffled
                DAT_Shuffle = True
            Else
                DAT_Shuffle = False
            End If

            If DAT_ScanDir Or DAT_Shuffle Then
                scanPlaylistDirs()
            End If

            LoadMusicPlaylist()
            LoadMusicBlacklist()
        End If

        If Config_Read("checkUpdate", "") = "Y" Then WEB_CheckUpdate(True, Nothing)                          'In caso, controlla l'aggiornamento
        ' Help shows unless showHelp is exactly "N".
        If Config_Read("showHelp", "") <> "N" Then Form_Help.Show()                             'Mostra il box dell'help, se richiesto

    End Sub

    ''' <summary>
    ''' Runs every 200 ms. The timer is switched off on entry and re-enabled only on the paths that
    ''' keep playing. When the track finishes, MP3_PlayNext calls this tick directly, and that call
    ''' re-enables it.
    ''' </summary>
    Private Sub Timer_MP3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_MP3.Tick
        Timer_MP3.Enabled = False

        If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then
            'nothing to do. Wait for play order

        Else
            'music playing
            If MP3_PlayerD.Finished Then
                'next song

                MP3_PlayNext()

                Exit Sub
            End If

            If MP3_Player.IsCurrentlyPlaying(MP3_PlayingFile) Then        'Se è in riproduzione 

                ' PRV_VolumeShow counts ticks, not seconds. Set to 5 by a volume key, the
                ' decrement leaves 4, 3, 2, 1, so the volume text stays for four ticks (about 0.8
                ' s) before the remaining time replaces it.
                PRV_VolumeShow = PRV_VolumeShow - 1                                             'Se è la prima volta che faccio apparire il volume
                If PRV_VolumeShow > 0 Then                                                      'Fa apparire il volume per PRV_VolumeShow volte
                    Timer_MP3.Enabled = True
                    Exit Sub                                                                    'e poi dopo fa scendere la percentuale per la sua durata.
                End If
                PRV_VolumeShow = 0

                ' PlayLength and PlayPosition are in milliseconds. Example: 245000 and 65000 give
                ' 180 s, shown as "03:00". Hours are counted in the minutes: 4500 s shows "75:00".
                Dim ts As New TimeSpan(0, 0, CInt((MP3_PlayerD.PlayLength / 1000) - (MP3_PlayerD.PlayPosition / 1000)))
                Label_Time.Text = Format(Int(ts.TotalMinutes), "00") & ":" & Strings.Right("0" & ts.Seconds, 2)

            End If

            Timer_MP3.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Alternates the title line. State 0 (and also 3 and 4) shows title and artist for 30 s; state
    ''' 1 shows the album for 10 s. State 3, set on pause, adds "(paused)" and leaves the timer off,
    ''' so the text holds until resume sets state 4.
    ''' </summary>
    Private Sub Timer_MusicInfo_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_MusicInfo.Tick
        Timer_MusicInfo.Enabled = False

        If MP3_Player Is Nothing Then
            'No music

        Else
            'music playing

            Dim mystr As String = ""                                                            'Se è in pausa, lo dice
            If MP3_Player.IsCurrentlyPlaying(MP3_PlayingFile) = True Then                       'Se è in riproduzione 
                If MP3_PlayerD.Paused Then mystr = "(paused) "

                Select Case PRV_FadeInfo

                    Case 0, 3, 4
                        FadeOutLabel(Label_Music)                                               'Se abilitata, manda in fade la descrizione
                        If DAT_ID3_Artist <> "" Then
                            FadeInLabel(Label_Music, mystr & DAT_ID3_Name & " (" & DAT_ID3_Artist & ")")
                        Else
                            FadeInLabel(Label_Music, mystr & DAT_ID3_Name)
                        End If
                        If PRV_FadeInfo <> 3 Then                                               'Se il fade serviva solo per mostrare la pausa/play
                            Timer_MusicInfo.Interval = 30000                                    'non lo faccio passare all'album. Resta nella stessa
                            PRV_FadeInfo = 1                                                    'modalità e vedo se il brano cambia
                            Timer_MusicInfo.Enabled = True
                        End If

                    Case 1                                                                      'Se abilitata, manda in fade la descrizione
                        FadeOutLabel(Label_Music)
                        FadeInLabel(Label_Music, mystr & DAT_ID3_Album)
                        Timer_MusicInfo.Interval = 10000
                        PRV_FadeInfo = 0
                        Timer_MusicInfo.Enabled = True

                End Select


            End If

        End If

    End Sub

#Region "Private Sub per i fade del programma"

    ''' <summary>
    ''' Removes one leading character every 40 ms, so a 30-character title takes about 1.2 s.
    ''' DoEvents lets timers and clicks run in the middle of the fade.
    ''' </summary>
    Private Sub FadeOutLabel(ByRef my_Label As Label)
        While Not my_Label.Text = ""
            my_Label.Text = Mid(my_Label.Text, 2, my_Label.Text.Length - 1)
            Threading.Thread.Sleep(40)
            Application.DoEvents()
        End While
    End Sub
    ''' <summary>
    ''' Reveals the text from its end, one more character every 40 ms. Empty text leaves the label
    ''' empty.
    ''' </summary>
    Private Sub FadeInLabel(ByRef my_Label As Label, ByVal my_Text As String)
        For i = 1 To my_Text.Length
            my_Label.Text = Strings.Right(my_Text, i)
            Threading.Thread.Sleep(40)
            Application.DoEvents()
        Next i
    End Sub

    ''' <summary>
    ''' Blocks the UI thread in steps of 0.01 every 10 ms, so a fade from 1 takes about 1 s. The
    ''' last assignment sets exactly 0 or PRV_Volume, since the Double steps don't land on them.
    ''' </summary>
    Private Sub MP3_FadeVolume(Optional ByVal my_Mute As Boolean = True)

        If MP3_Player Is Nothing Then Exit Sub
        Dim vol As Double, maxVol As Double

        If my_Mute Then                                                             'Mute the music
            vol = PRV_Volume
            While vol >= 0
                Threading.Thread.Sleep(10)
                MP3_Player.SoundVolume() = vol
                vol = vol - 0.01
            End While
            MP3_Player.SoundVolume() = 0
        Else                                                                        'Un-mute the music
            vol = 0
            maxVol = PRV_Volume
            While vol <= maxVol
                Threading.Thread.Sleep(10)
                MP3_Player.SoundVolume() = vol
                vol = vol + 0.01
            End While
            MP3_Player.SoundVolume() = PRV_Volume

        End If

    End Sub

#End Region

#Region "Private Sub per il controllo della riproduzione"

    Private Sub ToolStripMenuItem_Play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Play.Click, IMG_Play.Click
        If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then
            MP3_PlayNext()
        ElseIf MP3_PlayerD.Paused Then
            MP3_Player.SetAllSoundsPaused(False)
            MP3_FadeVolume(False)
            PRV_FadeInfo = 4
            Timer_MusicInfo_Tick(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Toggles pause. If paused, it resumes and fades up (state 4); otherwise it fades down before
    ''' pausing (state 3), so the fade is heard.
    ''' </summary>
    Private Sub ToolStripMenuItem_Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Pause.Click, IMG_Pause.Click
        If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then
        ElseIf MP3_PlayerD.Paused Then
            MP3_Player.SetAllSoundsPaused(False)
            MP3_FadeVolume(False)
            PRV_FadeInfo = 4
            Timer_MusicInfo_Tick(Nothing, Nothing)
        Else
            If Form_Cover.Visible Then Form_Cover.FadeNow()
            MP3_FadeVolume(True)
            MP3_Player.SetAllSoundsPaused(True)
            PRV_FadeInfo = 3
            Timer_MusicInfo_Tick(Nothing, Nothing)
        End If
    End Sub

    Private Sub ToolStripMenuItem_Skip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Skip.Click, IMG_Skip.Click
        If MP3_Player Is Nothing Or MP3_PlayerD Is Nothing Then
        Else
            If Form_Cover.Visible Then Form_Cover.FadeNow()
            MP3_FadeVolume(True)
            MP3_PlayNext()
        End If
    End Sub

    ''' <summary>
    ''' Timers stop first. With MP3_Player Nothing afterwards, Play and Space start a new track
    ''' through MP3_PlayNext.
    ''' </summary>
    Public Sub ToolStripMenuItem_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Stop.Click, IMG_Stop.Click
        If Not MP3_Player Is Nothing Then
            Timer_MP3.Enabled = False
            Timer_MusicInfo.Enabled = False
            MP3_FadeVolume(True)
            MP3_Player.StopAllSounds()
            MP3_Player.Dispose()
            MP3_Player = Nothing
            If Form_Cover.Visible Then Form_Cover.FadeNow()
            MP3_PlayingFile = ""
            MP3_Playing = ""
            Label_Music.Text = Me.Text
            Label_Time.Text = "00:00"
        End If
    End Sub

#End Region

    Private Sub ToolStripMenuItem_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Config.Click
        Show_Config(True)
    End Sub

    ''' <summary>
    ''' Playback is stopped and faded before the window fades out and the application exits.
    ''' </summary>
    Private Sub ToolStripMenuItem_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Exit.Click, IMG_Close.Click
        ToolStripMenuItem_Stop_Click(Nothing, Nothing)
        fadeForm(Me, 0, 5)
        Application.Exit()
    End Sub

    Private Sub ToolStripMenuItem_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_About.Click
        Form_About.Show()
    End Sub

    ''' <summary>
    ''' Runs every 10 ms while the left button is held on IMG_Prg. It moves the bar so the cursor
    ''' sits 8 px in from its corner, kept inside the primary work area.
    ''' </summary>
    Private Sub Timer_POS_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_POS.Tick
        Timer_POS.Enabled = False
        Dim newX As Integer = Me.Location.X
        Dim newY As Integer = Me.Location.Y
        Dim offsetX As Integer = 0
        Dim offsetY As Integer = 0

        newX = Cursor.Position.X - 8
        newY = Cursor.Position.Y - 8

        If newX < 0 Then newX = 0
        If newY < 0 Then newY = 0

        If newX + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
            newX = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        End If

        If newY + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            newY = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        End If

        Me.Location = New Point(newX, newY)

        ' The config form docks just below the bar, or just above when it wouldn't fit, and is
        ' pulled left if it would pass the right edge.
        If Form_Config.Visible Then
            If newY + Form_Config.Height + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                newY = newY - 1 - Form_Config.Height
            Else
                newY = newY + Me.Height + 1
            End If
            If newX + Form_Config.Width > Screen.PrimaryScreen.WorkingArea.Width Then
                newX = Screen.PrimaryScreen.WorkingArea.Width - Form_Config.Width
            End If
            Form_Config.Location = New Point(newX, newY)
        End If

        ' The playlist form is right-aligned with the bar and placed below or above it the same
        ' way.
        If Form_Playlist.Visible Then
            newX = Me.Location.X + Me.Width - Form_Playlist.Width
            newY = Me.Location.Y

            If newX < 0 Then newX = 0

            If newY + Form_Playlist.Height + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                newY = newY - 1 - Form_Playlist.Height
            Else
                newY = newY + Me.Height + 1
            End If
            Form_Playlist.Location = New Point(newX, newY)
        End If

        Timer_POS.Enabled = True
    End Sub

    Private Sub Form_MP3_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles IMG_Prg.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer_POS.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The position is saved only when the drag ends, not on each move.
    ''' </summary>
    Private Sub Form_MP3_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles IMG_Prg.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer_POS.Enabled = False
            Config_Save("positionX", Me.Location.X.ToString, "", False)
            Config_Save("positionY", Me.Location.Y.ToString, "", False)
        End If
    End Sub

    ''' <summary>
    ''' Waits in a DoEvents loop until the config form is hidden, so callers continue only after it
    ''' closes. The window size is applied again afterwards.
    ''' </summary>
    Public Sub Show_Config(ByVal showCFG As Boolean)
        If showCFG Then
            FRM_Config_ShowCFG = True
        Else
            FRM_Config_ShowCFG = False
        End If
        Form_Config.Show()

        Do While Form_Config.Visible
            Threading.Thread.Sleep(1)
            Application.DoEvents()
        Loop
        setWindowSize()
    End Sub

    ''' <summary>
    ''' Sets the scan flag with shuffle off, then reloads the playlist and blacklist in the same
    ''' order as at startup.
    ''' </summary>
    Private Sub ToolStripMenuItem_Rescan_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem_Rescan.Click
        DAT_ScanDir = True
        DAT_Shuffle = False
        scanPlaylistDirs()
        LoadMusicPlaylist()
        LoadMusicBlacklist()
    End Sub

    ''' <summary>
    ''' Picks the next playable track after the saved lastPlayed index, restarts the engine on it
    ''' and refreshes the labels and the cover. lastPlayed is a 1-based index into MP3_Playlist,
    ''' stored per playlist under PLS_Current.
    ''' </summary>
    Public Sub MP3_PlayNext()
        Dim my_UltraID3 As HundredMilesSoftware.UltraID3Lib.UltraID3
        Dim iTrack As Double
        Dim my_Wrapped As Boolean = False

        'Se non c'è una playlist generale, metto lastPlayed della playlist corrente a 0
        If Config_Read(PLS_Current & "_lastPlayed", PLS_LastPlayed) = "" Then Config_Save(PLS_Current & "_lastPlayed", "0", PLS_LastPlayed, False)

        'Controllo WTF
searchTrack:
        If MP3_Playlist Is Nothing Then
            MP3_Playlist = New System.Collections.ArrayList
        End If

        If MP3_Playlist.Count = 0 Then                                                      'Se non c'è musica, lo segnalo
            MessageBox.Show("No music found! To add music, simply select the directories in the config screen.", PRG_Name, MessageBoxButtons.OK)
            Show_Config(False)
            ' If the config screen closed without adding music, nothing plays.
            If MP3_Playlist.Count = 0 Then Exit Sub
        End If


        If MP3_Blacklist Is Nothing Then
            MP3_Blacklist = New System.Collections.ArrayList
        End If


        ' lastPlayed is a 1-based index. An empty value was saved as "0" just above, so the search
        ' then starts at track 1.
        iTrack = Convert.ToDouble(Config_Read(PLS_Current & "_lastPlayed", PLS_LastPlayed))  'Scelgo il brano successivo
        ' Walks forward from lastPlayed + 1 and skips paths that no longer exist or are in the
        ' blacklist. Example: lastPlayed 4, file 5 missing, file 6 blacklisted, file 7 present:
        ' the loop leaves with iTrack 7, which is saved below.
        Do

            iTrack = iTrack + 1
            If iTrack > MP3_Playlist.Count() Then                                           'Se era l'ultimo,
                Exit Do
            End If

            If IO.File.Exists(MP3_Playlist(iTrack - 1)) Then                                'Se il brano esiste,
                If MP3_Blacklist.Count > 0 Then                                             'se c'è qualcosa nella blacklist
                    ' The blacklist keeps the order the songs were blocked in, so it is searched
                    ' whole for the exact path string.
                    If Not MP3_Blacklist.Contains(MP3_Playlist(iTrack - 1)) Then
                        Exit Do                                                             'se non è in blacklist, va bene.
                    End If
                Else
                    Exit Do
                End If
            End If

            ' Keeps the UI responsive while a long run of skipped tracks is walked.
            Application.DoEvents()
        Loop

        ' Past the end of the list, the playlist is rebuilt with shuffle on, which sets lastPlayed
        ' back to 0, and the new order is searched from its start the same way, once. If nothing
        ' in it can be played either, playback wraps to index 1.
        If iTrack > MP3_Playlist.Count Then                                                 'Se era l'ultimo,
            DAT_ScanDir = False                                                             'ricarico la playlist precedente o nuova
            DAT_Shuffle = True
            scanPlaylistDirs()
            iTrack = 1                                                                      'e resetto il numero del brano a 1
            If Not my_Wrapped Then my_Wrapped = True : GoTo searchTrack
        End If
        Config_Save(PLS_Current & "_lastPlayed", iTrack, PLS_LastPlayed, False)             'Salvo il brano corrente come ultimo ascoltato

        If Not MP3_Player Is Nothing Then                                                   'Se c'è già una canzone in esecuzione,
            ' Fades only when the volume is exactly 1. A Skip has already faded it to 0, so it is
            ' not faded twice.
            If MP3_Player.SoundVolume = 1 Then
                MP3_FadeVolume(True)
            End If
            MP3_Player.StopAllSounds()                                                      'la fermo
            MP3_Player.Dispose()
            MP3_Player = Nothing
        End If

        my_UltraID3 = New HundredMilesSoftware.UltraID3Lib.UltraID3
        Try

            my_UltraID3.Read(MP3_Playlist(iTrack - 1))
            DAT_ID3_Name = my_UltraID3.ID3v23Tag.Title
            ' Title falls back from ID3v2.3 to ID3v1 to the file name. Album ends at the folder
            ' path the same way; artist may stay empty.
            If DAT_ID3_Name = "" Then DAT_ID3_Name = my_UltraID3.ID3v1Tag.Title                                     'Se v2.3 non c'è, pigliamo quella v1
            If DAT_ID3_Name = "" Then DAT_ID3_Name = IO.Path.GetFileNameWithoutExtension(MP3_Playlist(iTrack - 1))  'Se v1 non c'è, il nome del file

            DAT_ID3_Artist = my_UltraID3.ID3v23Tag.Artist
            If DAT_ID3_Artist = "" Then DAT_ID3_Artist = my_UltraID3.ID3v1Tag.Artist                                'Se v2.3 non c'è, pigliamo quella v1

            DAT_ID3_Album = my_UltraID3.ID3v23Tag.Album
            If DAT_ID3_Album = "" Then DAT_ID3_Album = my_UltraID3.ID3v1Tag.Album                                   'Se v2.3 non c'è, pigliamo quella v1
            If DAT_ID3_Album = "" Then DAT_ID3_Album = IO.Path.GetDirectoryName(MP3_Playlist(iTrack - 1))           'Se v1 non c'è, la cartella

        Catch exp1 As Exception
            Try
                DAT_ID3_Name = IO.Path.GetFileNameWithoutExtension(MP3_Playlist(iTrack - 1))
                DAT_ID3_Artist = ""
                DAT_ID3_Album = IO.Path.GetDirectoryName(MP3_Playlist(iTrack - 1))

            Catch exp2 As Exception
                DAT_ID3_Name = ""
                DAT_ID3_Artist = ""
                DAT_ID3_Album = ""

            End Try

        End Try

        If DAT_Cover_Show Then                                                              'Passaggi per la copertina
            If Form_Cover.Visible Then Form_Cover.FadeNow()                                 'Se c'è la copertina in fade, la annullo

            Try
                ' Must run before my_UltraID3 is released below. Only the first picture frame is
                ' used, and any failure leaves no cover.
                COVER_PictureFrames = my_UltraID3.ID3v23Tag.Frames.GetFrames(HundredMilesSoftware.UltraID3Lib.MultipleInstanceFrameTypes.AttachedPicture)
                If COVER_PictureFrames.Count > 0 Then COVER_CurrentPictureFrame = COVER_PictureFrames(0) Else COVER_CurrentPictureFrame = Nothing
            Catch exp3 As Exception
                COVER_CurrentPictureFrame = Nothing
            End Try

            Form_Cover.Show()                                                               'Faccio apparire la copertina.

        End If


        my_UltraID3 = Nothing

        ' A fresh engine is made for each track; the previous one was stopped and disposed above.
        MP3_Player = New IrrKlang.ISoundEngine()                                            'Inizio la riproduzione
        ' irrKlang Play2D(file, playLooped, startPaused): the track plays once and starts at once,
        ' then fades up from 0 to PRV_Volume.
        MP3_PlayerD = MP3_Player.Play2D(MP3_Playlist(iTrack - 1), False, False)
        MP3_FadeVolume(False)
        ' MP3_PlayingFile must be set before the direct tick calls below, since both test
        ' IsCurrentlyPlaying against it.
        MP3_PlayingFile = MP3_Playlist(iTrack - 1)
        MP3_Playing = IO.Path.GetFileNameWithoutExtension(MP3_Playlist(iTrack - 1))

        ' State 0 makes the info tick show the title first. Calling both ticks directly updates
        ' the labels now, instead of after the first interval, and re-arms the timers.
        PRV_FadeInfo = 0
        Timer_MP3_Tick(Nothing, Nothing)
        Timer_MusicInfo_Tick(Nothing, Nothing)

    End Sub


    Protected Overloads Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' This code creates the thin black line around my form.
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
    End Sub

    ''' <summary>
    ''' Appends the current path to the blacklist file, keeping earlier entries, then reloads the
    ''' list and skips to the next track.
    ''' </summary>
    Private Sub IMG_Hide_Click(sender As System.Object, e As System.EventArgs) Handles IMG_Hide.Click
        If MP3_Player Is Nothing Then Exit Sub

        Dim my_Stream As IO.StreamWriter = New IO.StreamWriter(DAT_Blacklist, True)
        my_Stream.WriteLine(MP3_PlayingFile)
        my_Stream.Close()
        LoadMusicBlacklist()
        ToolStripMenuItem_Skip_Click(Nothing, Nothing)

    End Sub

    Private Sub ToolStripMenuItem_CkUpd_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem_CkUpd.Click
        WEB_CheckUpdate(False, Nothing)
    End Sub

    Private Sub ToolStripMenuItem_Help_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem_Help.Click
        Form_Help.Show()
    End Sub


    Private Sub IMG_Playlist_Click(sender As System.Object, e As System.EventArgs) Handles IMG_Playlist.Click
        Form_Playlist.Show()
    End Sub

    ''' <summary>
    ''' Stored codes are "M", "N" and "E"; Form_MP3_Load maps them back to widths.
    ''' </summary>
    Private Sub ToolStripMenuItem_SizeMini_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem_SizeMini.Click
        Config_Save("windowMode", "M", "", False)
        FRM_Width = FRM_WidthMini
        setWindowSize()
    End Sub

    Private Sub ToolStripMenuItem_SizeNormal_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem_SizeNormal.Click
        Config_Save("windowMode", "N", "", False)
        FRM_Width = FRM_WidthNormal
        setWindowSize()
    End Sub

    Private Sub ToolStripMenuItem_SizeMax_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem_SizeMax.Click
        Config_Save("windowMode", "E", "", False)
        FRM_Width = FRM_WidthMax
        setWindowSize()
    End Sub
End Class
