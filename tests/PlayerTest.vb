Module Program
    ''' <summary>
    ''' The tests build as an exe so that the update test has a program to start.
    ''' </summary>
    Sub Main()
    End Sub
End Module

''' <summary>
''' Each test starts the program's data as Form_Main's start does, beside the exe: under test that
''' is the runner, which tests/run.sh copies to a new temp folder. The program's files there are
''' removed first. Each test makes its own music files and web site.
''' </summary>
Public MustInherit Class PlayerTest
    Implements IDisposable

    Protected ReadOnly Dir As String
    Protected ReadOnly Requests As New List(Of String)
    Protected Dialogs As Integer
    Private my_Site As Net.HttpListener
    Private ReadOnly my_Answer As New Timer With {.Interval = 50}

    Shared Sub New()
        ' Mono may still paint a window that a test has disposed: that error belongs to the test's
        ' teardown, and unhandled it would end the next test's windows. Any other error is thrown.
        AddHandler Application.ThreadException,
            Sub(sender, e)
                If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
            End Sub
    End Sub

    Protected Sub New()
        ' GA_Send drops every hit past GA_Max_Threads, so no test sends statistics out.
        GA_Active_Threads = GA_Max_Threads + 1
        WEB_Site_URL = "http://127.0.0.1:9/"
        PRG_Donate = False
        PRG_Donate_Last_State = ""
        MP3_Playlist = Nothing
        MP3_Blacklist = Nothing
        ' The cover window has tests of its own.
        DAT_Cover_Show = False
        Init_PRG_Data(Application.ExecutablePath)
        Dim exeDir As String = Path.GetDirectoryName(Application.ExecutablePath)
        For Each f As String In {"config.ini", "last_played.ini", "log.txt", "playlist_categories.ini"}
            IO.File.Delete(Path.Combine(exeDir, f))
        Next
        If Directory.Exists(Path.Combine(exeDir, "playlist")) Then Directory.Delete(Path.Combine(exeDir, "playlist"), True)
        Dir = Path.Combine(exeDir, "music_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Dir)
        Init_Player_Data()
    End Sub

    Friend ReadOnly Property Main As Form_Main
        Get
            Return Shuffle_Music_Player.My.MyProject.Forms.Form_Main
        End Get
    End Property

    Friend ReadOnly Property Forms As Shuffle_Music_Player.My.MyProject.MyForms
        Get
            Return Shuffle_Music_Player.My.MyProject.Forms
        End Get
    End Property

    Protected Function LastPlayed() As String
        Return Config_Read(PLS_Current & "_lastPlayed", PLS_LastPlayed)
    End Function

    ''' <summary>
    ''' Starts the bar as a user does, on a playlist that exists and with the help window off.
    ''' </summary>
    Protected Sub Start()
        If Not IO.File.Exists(DAT_MP3Dir) Then IO.File.WriteAllLines(DAT_MP3Dir, {Dir})
        Config_Save("showHelp", "N")
        Main.Show()
    End Sub

    ''' <summary>
    ''' A WAV file of silence, tagged with TagLibSharp when any tag is given.
    ''' </summary>
    Protected Function Track(ByVal name As String, Optional ByVal seconds As Integer = 30, Optional ByVal title As String = "", Optional ByVal artist As String = "", Optional ByVal album As String = "", Optional ByVal picture As Boolean = False) As String
        Dim file As String = Path.Combine(Dir, name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Dim size As Integer = 8000 * seconds
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write("RIFF".ToCharArray) : w.Write(36 + size) : w.Write("WAVEfmt ".ToCharArray) : w.Write(16)
            w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write("data".ToCharArray) : w.Write(size) : w.Write(Enumerable.Repeat(CByte(128), size).ToArray)
        End Using
        If title & artist & album = "" And Not picture Then Return file
        Using f As TagLib.File = TagLib.File.Create(file)
            Dim t As TagLib.Tag = f.GetTag(TagLib.TagTypes.Id3v2, True)
            t.Title = title
            t.Performers = {artist}
            t.Album = album
            If picture Then
                Dim ms As New MemoryStream
                Using b As New Bitmap(20, 20)
                    b.Save(ms, Imaging.ImageFormat.Png)
                End Using
                t.Pictures = {New TagLib.Picture(New TagLib.ByteVector(ms.ToArray))}
            End If
            f.Save()
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Writes the current playlist's shuffled list (and optional blacklist) and loads both.
    ''' </summary>
    Protected Sub Playlist(ByVal files() As String, Optional ByVal blacklist() As String = Nothing)
        IO.File.WriteAllLines(DAT_PlaylistShuffle, files)
        If blacklist IsNot Nothing Then IO.File.WriteAllLines(DAT_Blacklist, blacklist)
        LoadMusicPlaylist()
        LoadMusicBlacklist()
    End Sub

    ''' <summary>
    ''' Serves the files on 127.0.0.1 and points WEB_Site_URL at them; every request is recorded.
    ''' </summary>
    Protected Sub Site(ByVal files As Dictionary(Of String, Byte()))
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        WEB_Site_URL = "http://127.0.0.1:" & port & "/"
        my_Site = New Net.HttpListener
        my_Site.Prefixes.Add(WEB_Site_URL)
        my_Site.Start()
        Dim listener As Net.HttpListener = my_Site
        Dim t As New Threading.Thread(
            Sub()
                Try
                    While listener.IsListening
                        Dim c As Net.HttpListenerContext = listener.GetContext()
                        SyncLock Requests
                            Requests.Add(c.Request.Url.PathAndQuery)
                        End SyncLock
                        Dim body As Byte() = Nothing
                        If Not files.TryGetValue(c.Request.Url.AbsolutePath.TrimStart("/"c), body) Then c.Response.StatusCode = 404 : body = {}
                        c.Response.OutputStream.Write(body, 0, body.Length)
                        c.Response.Close()
                    End While
                Catch ex As Exception
                End Try
            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    Protected Shared Function Bytes(ByVal s As String) As Byte()
        Return System.Text.Encoding.UTF8.GetBytes(s)
    End Function

    ''' <summary>
    ''' Answers every modal window (the program's message boxes) with the result, as a person
    ''' would click it, and counts them in Dialogs.
    ''' </summary>
    Protected Sub Answer(ByVal result As DialogResult)
        AddHandler my_Answer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                    If f.Modal And f.DialogResult = DialogResult.None Then Dialogs += 1 : f.DialogResult = result
                Next
            End Sub
        my_Answer.Start()
    End Sub

    Protected Shared Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim stopAt As Date = Now.AddSeconds(seconds)
        While Not done() And Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' A click on a control that has no PerformClick, such as the bar's images.
    ''' </summary>
    Protected Shared Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        my_Answer.Dispose()
        If my_Site IsNot Nothing Then my_Site.Close()
        ' The tray icon is taken down first, while the display is there: Mono's finalizer of a
        ' tray icon that showed a balloon would reach for it after the run.
        Main.NotifyIcon_Music.Visible = False
        Main.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        Try
            Directory.Delete(Dir, True)
        Catch ex As Exception
        End Try
    End Sub
End Class
