''' <summary>
''' Holds the player's shared global state (settings, data-file paths, the loaded playlist and
''' blacklist, skin image paths and colors) and the helpers that fill it. Init_Player_Data has to
''' run first. It builds the playlist folder path from DAT_Path, loads the colors and skin from
''' config and writes defaults back, then calls Set_Skin and Init_Playlist to set the per-playlist
''' file paths. LoadMusicPlaylist and LoadMusicBlacklist read those files into ArrayLists, and
''' Load_Background resolves the relative image paths that Set_Skin builds. The remaining helpers
''' fade forms, set tray and tooltip text, and open the directory scan form.
''' </summary>
Module Module_Functions

    Public PRG_Name As String = "Shuffle Music Player"
    Public PRG_Version As String = "1.82"
    Public PRG_Title As String = ""

    Public PRG_PayPal_Logo As Boolean = False
    Public PRG_Donate_Days As Integer = 1
    Public PRG_Donate_WEBHTML As String = ""
    Public PRG_Sponsor_WEBHTML As String = ""
    Public PRG_Freeware As Boolean = False

    Public PRG_APIKEY As String = ""
    Public PRG_KEY_DataFile As String = "shufflemusicplayer.txt"
    Public PRG_KEY_Version As String = "#shufflemusicplayer.ver:|#"
    Public PRG_KEY_MD5 As String = "#shufflemusicplayer.md5_"
    Public PRG_KEY_UPD_URL As String = "#shufflemusicplayer.upd:|#"
    Public PRG_KEY_UPD_DAT As String = "#shufflemusicplayer.upd.dat:|#"
    Public PRG_KEY_UPD_MD5 As String = "#shufflemusicplayer.upd.md5:|#"
    Public PRG_KEY_UPD_NEW As String = "#shufflemusicplayer.upd.new:|#"
    Public PRG_KEY_WebName As String = "shufflemusicplayer"

    Public GA_ID As String = "UA-00000000-0"
    Public GA_Domain As String = "shuffleplayer.example"
    ''' <summary>
    ''' Number of analytics request threads in flight. Module_GA changes it only through
    ''' Interlocked, and GA_Send compares it with GA_Max_Threads before starting another.
    ''' </summary>
    Public GA_Active_Threads As Integer = 0
    Public GA_Max_Threads As Integer = 20

    Public CFG_PwdBytes() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

    Public DAT_PathPlaylist As String = ""
    Public DAT_MP3Dir As String = ""
    Public DAT_Playlist As String = ""
    Public DAT_PlaylistShuffle As String = ""
    Public DAT_Blacklist As String = ""
    Public DAT_ScanDir As Boolean = False
    Public DAT_Shuffle As Boolean = False
    Public DAT_Shuffle_Current As Boolean = False
    Public DAT_Cover_Show As Boolean = True
    Public DAT_Cover_Pos As String = "BR"
    Public DAT_Cover_Time As Integer = 5
    Public DAT_ID3_Name As String = ""
    Public DAT_ID3_Artist As String = ""
    Public DAT_ID3_Album As String = ""
    ''' <summary>
    ''' Takes PRG_Title's value when the module initialises, so later assignments to PRG_Title do
    ''' not reach this field.
    ''' </summary>
    Public DAT_SYSTRAY_Title As String = PRG_Title

    Public FRM_WidthMini As Integer = 230
    Public FRM_WidthNormal As Integer = 400
    Public FRM_WidthMax As Integer = 600
    Public FRM_Config_ShowCFG As Boolean = False

    ''' <summary>
    ''' Each non-empty line of the loaded file becomes one string entry. It is Nothing when the file
    ''' does not exist.
    ''' </summary>
    Public MP3_Playlist As ArrayList
    Public MP3_Blacklist As ArrayList
    ''' <summary>
    ''' Name of the active playlist; it is the prefix of every per-playlist file name built in
    ''' Init_Playlist.
    ''' </summary>
    Public PLS_Current As String
    Public PLS_Playlist As String
    Public PLS_LastPlayed As String

    Public PIC_Skin As String = ""
    Public PIC_Background_Main As String = ""
    Public PIC_Background_Menu As String = ""
    Public PIC_Background_Cover As String = ""

    ''' <summary>
    ''' Colors are kept as strings holding ARGB integers, e.g. black is stored as "-16777216".
    ''' </summary>
    Public COLOR_Main As String
    Public COLOR_Config As String
    Public COLOR_Menu As String
    Public COLOR_Cover As String

    Public Sub Init_Player_Data()
        'Comprobamos que exista el directorio de datos
        DAT_PathPlaylist = DAT_Path & "playlist\"
        ' DAT_Path is concatenated without adding a separator, so it must already end with one.
        PLS_LastPlayed = DAT_Path & "last_played.ini"
        If Not IO.Directory.Exists(DAT_Path & "skins") Then IO.Directory.CreateDirectory(DAT_Path & "skins")
        'Leemos COLOR generico principal
        COLOR_Main = Config_Read("colorMain", "", False)
        ' An empty read counts as "not configured": black is used and saved, so later starts read
        ' a stored value.
        If COLOR_Main = "" Then
            COLOR_Main = Color.Black.ToArgb
            Config_Save("colorMain", Color.Black.ToArgb, "", False, False)
        End If
        'Leemos COLOR generico configuracion
        COLOR_Config = Config_Read("colorConfig", "", False)
        If COLOR_Config = "" Then
            COLOR_Config = Color.Black.ToArgb
            Config_Save("colorConfig", Color.Black.ToArgb, "", False, False)
        End If
        'Leemos COLOR generico menu contextual
        COLOR_Menu = Config_Read("colorMenu", "", False)
        If COLOR_Menu = "" Then
            COLOR_Menu = Color.Black.ToArgb
            Config_Save("colorMenu", Color.Black.ToArgb, "", False, False)
        End If
        'Leemos COLOR generico portada
        COLOR_Cover = Config_Read("colorCover", "", False)
        If COLOR_Cover = "" Then
            COLOR_Cover = Color.Black.ToArgb
            Config_Save("colorCover", Color.Black.ToArgb, "", False, False)
        End If
        'Leemos SKIN a utilizar
        PIC_Skin = Config_Read("skin", "", False)
        If PIC_Skin = "" Then
            PIC_Skin = "blue"
            Config_Save("skin", "blue", "", False, False)
        End If
        ' Runs after the four color defaults are saved, so the colors Set_Skin re-reads from
        ' config are never empty.
        Set_Skin(PIC_Skin)
        ' Depends on DAT_PathPlaylist having been set at the top of this method.
        Init_Playlist()
    End Sub

    Public Sub Init_Playlist()
        'Leemos nombre del playlist y establecemos sus parametros
        PLS_Current = Config_Read("currentPlaylist", "", False)
        If PLS_Current = "" Then PLS_Current = "Music"
        'Verificamos que categorias de playlist existen y sino volvemos a crear la predefinida
        PLS_Playlist = DAT_Path & "playlist_categories.ini"
        Dim EMPTY_File As Boolean = False
        ' A missing or zero-length categories file is rewritten with a single "Music" category; a
        ' file with content is left untouched.
        If Not IO.File.Exists(PLS_Playlist) Then
            EMPTY_File = True
        Else
            Dim FI_Check As New IO.FileInfo(PLS_Playlist)
            If FI_Check.Length = 0 Then EMPTY_File = True
            FI_Check = Nothing
        End If
        If EMPTY_File Then
            ' False means overwrite, so any zero-length file is replaced rather than appended to.
            Dim SW_CREATE As New IO.StreamWriter(PLS_Playlist, False)
            SW_CREATE.WriteLine("Music")
            SW_CREATE.Close()
        End If
        'Nos aseguramos que exista el playlist
        If Not IO.Directory.Exists(DAT_PathPlaylist) Then IO.Directory.CreateDirectory(DAT_PathPlaylist)
        'El directorio de canciones
        DAT_MP3Dir = DAT_PathPlaylist & PLS_Current & "_dirs.lst"
        'La playlist  y la blacklist
        DAT_Playlist = DAT_PathPlaylist & PLS_Current & "_playlist.lst"
        ' For PLS_Current "Music" these become Music_dirs.lst, Music_playlist.lst,
        ' Music_shuffle.lst and Music_blacklist.lst inside the playlist folder.
        DAT_PlaylistShuffle = DAT_PathPlaylist & PLS_Current & "_shuffle.lst"
        DAT_Blacklist = DAT_PathPlaylist & PLS_Current & "_blacklist.lst"
    End Sub

    ''' <summary>
    ''' Reads the shuffle file, not the plain playlist file. A missing file gives False with
    ''' MP3_Playlist set to Nothing. A file with only blank lines gives False with an empty
    ''' ArrayList, so callers must handle both states.
    ''' </summary>
    Public Function LoadMusicPlaylist() As Boolean
        'Si no hay playlist salimos
        If Not IO.File.Exists(DAT_PlaylistShuffle) Then
            MP3_Playlist = Nothing
            Return (False)
        End If
        'Cargamos la playlist
        Dim sr As IO.StreamReader
        Dim doc_linea As String
        sr = New IO.StreamReader(DAT_PlaylistShuffle)
        doc_linea = ""
        MP3_Playlist = New ArrayList
        Do Until sr.EndOfStream
            doc_linea = sr.ReadLine
            ' Blank lines are skipped; DoEvents keeps the UI responsive while long lists load.
            If doc_linea <> "" Then MP3_Playlist.Add(doc_linea)
            Application.DoEvents()
        Loop
        sr.Close()
        If MP3_Playlist.Count = 0 Then Return (False)
        'Salimos algo animados
        Return (True)
    End Function

    ''' <summary>
    ''' Mirrors LoadMusicPlaylist for the blacklist: a missing file leaves MP3_Blacklist as Nothing,
    ''' and a file with no non-empty lines leaves an empty list. In both cases the result is False.
    ''' </summary>
    Public Function LoadMusicBlacklist() As Boolean
        'Si no hay blacklist salimos
        If Not IO.File.Exists(DAT_Blacklist) Then
            MP3_Blacklist = Nothing
            Return (False)
        End If
        'Cargamos la blacklist
        Dim sr As IO.StreamReader
        Dim doc_linea As String
        sr = New IO.StreamReader(DAT_Blacklist)
        doc_linea = ""
        MP3_Blacklist = New ArrayList
        Do Until sr.EndOfStream
            doc_linea = sr.ReadLine
            If doc_linea <> "" Then MP3_Blacklist.Add(doc_linea)
            Application.DoEvents()
        Loop
        sr.Close()
        If MP3_Blacklist.Count = 0 Then Return (False)
        'Salimos algo animados
        Return (True)
    End Function

    ''' <summary>
    ''' A target of 0 fades out from 1 to 0; any other target fades in from 0 to 1. Either way the
    ''' form ends at exactly my_Opacity. With the default 5 ms delay, the roughly 100 steps take at
    ''' least half a second.
    ''' </summary>
    Public Function fadeForm(ByRef my_Form As Form, ByVal my_Opacity As Double, Optional ByVal my_Delay As Integer = 5) As Boolean
        Try
            Dim var_Ini As Double = 0.0, var_End As Double = 1.0, var_Step As Double = 0.01
            If my_Opacity = 0 Then var_Ini = 1.0 : var_End = 0 : var_Step = -0.01
            ' The Double step builds up rounding error and may not land exactly on var_End, which
            ' is why the exact target is assigned after the loop.
            For i As Double = var_Ini To var_End Step var_Step
                my_Form.Opacity = i
                Threading.Thread.Sleep(my_Delay)
                Application.DoEvents()
            Next
            my_Form.Opacity = my_Opacity
            Return (True)
        Catch ex As Exception
            ' On failure the target opacity is still applied, so the form is not left half-faded.
            my_Form.Opacity = my_Opacity
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' The paths are relative to DAT_Path and have no extension; Load_Background adds both. Only
    ''' the main, config and menu colors are refreshed here.
    ''' </summary>
    Public Function Set_Skin(ByVal my_Skin As String) As Boolean
        'Establecemos skin a utilizar
        PIC_Background_Main = "skins\" & my_Skin & "\background_main"
        PIC_Background_Menu = "skins\" & my_Skin & "\background_menu"
        PIC_Background_Cover = "skins\" & my_Skin & "\background_cover"
        'Leemos COLOR generico principal
        COLOR_Main = Config_Read("colorMain", "", False)
        'Leemos COLOR generico configuracion
        COLOR_Config = Config_Read("colorConfig", "", False)
        'Leemos COLOR generico menu contextual
        COLOR_Menu = Config_Read("colorMenu", "", False)
    End Function

    ''' <summary>
    ''' The lookup order is the .jpg file, then the .png file, then the configured default, then
    ''' Nothing. For "skins\blue\background_main" it first tries DAT_Path +
    ''' skins/blue/background_main.jpg. The result is True even when no image was found; it is False
    ''' only when an exception occurs.
    ''' </summary>
    Public Function Load_Background(ByRef my_Image As Image, ByVal my_ImageFile As String) As Boolean
        Try
            ' Backslashes become the platform separator, so the same relative paths work where the
            ' separator is "/".
            Dim my_Image_File As String = (DAT_Path & my_ImageFile).Replace("\"c, IO.Path.DirectorySeparatorChar)
            If IO.File.Exists(my_Image_File & ".jpg") Then my_Image = Image.FromFile(my_Image_File & ".jpg") : Return (True)
            If IO.File.Exists(my_Image_File & ".png") Then my_Image = Image.FromFile(my_Image_File & ".png") : Return (True)
            'Si no existe imagen pasamos a utilizar la por defecto
            Dim my_Image_Default As String = Config_Read("backgroundDefault", "", False)
            ' The default name is used as stored, extension included. It is saved on first use, so
            ' it can be changed in config.
            If my_Image_Default = "" Then my_Image_Default = "background.png" : Config_Save("backgroundDefault", "background.png", "", False, False)
            my_Image_Default = (DAT_Path & my_Image_Default).Replace("\"c, IO.Path.DirectorySeparatorChar)
            If IO.File.Exists(my_Image_Default) Then
                my_Image = Image.FromFile(my_Image_Default)
            Else
                my_Image = Nothing
            End If
            Return (True)
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Shows Form_DirScan, then disposes and closes it. The result is False only if one of these
    ''' calls throws.
    ''' </summary>
    Public Function scanPlaylistDirs() As Boolean
        Try
            Form_DirScan.Show()
            Form_DirScan.Dispose()
            Form_DirScan.Close()
            Return (True)
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    Public Sub Set_NotifyIconTitle(ByRef my_NotifyIcon As NotifyIcon, ByVal my_Title As String)
        Try
            ' Cut to 63 characters to fit NotifyIcon's text length limit; any remaining error is
            ' swallowed.
            my_NotifyIcon.Text = Left(my_Title, 63)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each call creates a new ToolTip component. my_Object is converted to the Control that
    ''' SetToolTip expects at run time, so passing anything else throws.
    ''' </summary>
    Public Sub Set_Tooltip(ByRef my_Object As Object, ByVal my_Msg As String)
        Dim My_ToolTip As New System.Windows.Forms.ToolTip
        My_ToolTip.ToolTipIcon = ToolTipIcon.None
        My_ToolTip.ShowAlways = False
        My_ToolTip.UseAnimation = True
        My_ToolTip.UseFading = True
        My_ToolTip.ReshowDelay = 1
        My_ToolTip.SetToolTip(my_Object, my_Msg)
    End Sub

End Module
