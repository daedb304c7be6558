Imports System.IO

''' <summary>
''' Rescans and reshuffles every playlist listed in PLS_Playlist by making each one current in turn,
''' then restores the playlist that was current before.
''' </summary>
Public Class Form_DirScan

    Private Sub Form_DirScan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opacity is set to 0 before Show so the window does not flash before fading in.
        Me.Opacity = 0

        'set background
        Load_Background(Me.BackgroundImage, PIC_Background_Cover)

        'set style
        Label_Scan.ForeColor = Color.FromArgb(COLOR_Main)

        'show form and fade
        Me.Show()
        fadeForm(Me, 1, 5)
        Form_Main.setWindowSize()

        Dim curr As String
        ' Kept so it can be restored after the loop has switched the current playlist.
        curr = PLS_Current 'aktuellen puffern

        Dim reader As New System.IO.StreamReader(PLS_Playlist)
        Dim line As String = ""
        ' A scan that fails still closes the list and makes the playlist of before current again.
        Try
            Do While reader.EndOfStream = False

                'line nur dann setzen, wenn shuffle noch aktuell, ansonsten verwerfen (Meldung abfangen)
                line = reader.ReadLine
                ' When DAT_Shuffle_Current is True, every line other than the current playlist is
                ' blanked and skipped.
                If curr <> line And DAT_Shuffle_Current = True Then line = ""

                If line <> "" Then
                    Config_Save("currentPlaylist", line, "", False, False)
                    Init_Playlist()

                    If DAT_ScanDir = True And File.Exists(DAT_MP3Dir) = True Then ScanMP3Dir()
                    ' ScanMP3Dir can set DAT_Shuffle to True when the track list changed, so this
                    ' check must come after the scan.
                    If DAT_Shuffle = True And File.Exists(DAT_Playlist) = True Then ShuffleMP3()
                End If
            Loop
        Finally
            reader.Close()

            'Auf aktuell zurücksetzen
            Config_Save("currentPlaylist", curr, "", False, False)
            Init_Playlist()
        End Try

        LoadMusicPlaylist()
        LoadMusicBlacklist()
        fadeForm(Me, 0, 5)
    End Sub


    ''' <summary>
    ''' Rewrites DAT_Playlist from DAT_MP3Dir. Each line there is either a folder, searched once per
    ''' extension, or a single file.
    ''' </summary>
    Public Function ScanMP3Dir() As Boolean
        Dim d_pattern As String = "" 'browse pattern
        Dim pattern As String
        Dim files() As String

        Dim CurrentPlaylist As String = ""
        If File.Exists(DAT_Playlist) Then
            Dim readerPlaylist As New StreamReader(DAT_Playlist)
            CurrentPlaylist = readerPlaylist.ReadToEnd
            readerPlaylist.Close()
        End If

        Dim readerdir As New StreamReader(DAT_MP3Dir)
        Dim writerPlaylist As New StreamWriter(DAT_Playlist, False)

        Dim patterns As String()
        files = Nothing

        Dim blnScansubdirs As Boolean = False
        Dim CurrentDir As String = ""
        Dim counter As Double = 0
        Dim counterAll As Double = 0

        d_pattern = "*.mp3;*.ogg;*.wav;*.mod;*.it;*.xm;*.s3d;*.flac"
        pattern = ""
        If Config_Read("scanSubdirs", "", False) = "Y" Then blnScansubdirs = True

        Label_Scan.Text = "(Playlist " & PLS_Current & ") scanning directories..."
        Application.DoEvents()


        ' A folder that can't be read ends the scan, and both files are still closed.
        Try
            Do While readerdir.EndOfStream = False
                CurrentDir = readerdir.ReadLine
                ' Approximates the bytes read as the line length plus 2 for CR LF. For example, a
                ' 20-character line in a 100-byte file gives 22%.
                counter += CurrentDir.Length + 2

                If CurrentDir <> "" Then


                    'pattern arrays erstellen 
                    If Directory.Exists(CurrentDir) Then
                        patterns = d_pattern.Split(";")


                        For Each pattern In patterns
                            'für jedes pattern die datein uaslesn
                            If blnScansubdirs = True Then
                                files = Directory.GetFiles(CurrentDir, pattern, SearchOption.AllDirectories)
                            Else
                                files = Directory.GetFiles(CurrentDir, pattern, SearchOption.TopDirectoryOnly)
                            End If

                            If files.Length > 0 Then
                                counterAll = counterAll + files.Length
                                writerPlaylist.WriteLine(Join(files, vbCrLf))
                            End If
                        Next
                    ElseIf File.Exists(CurrentDir) Then
                        counterAll = counterAll + 1
                        writerPlaylist.WriteLine(CurrentDir)
                    End If
                End If

                Label_Scan.Text = "Found " & FormatNumber(counterAll, 0) & " files"
                Try
                    ' An empty file or a value above 100 throws here, and the bar keeps its last
                    ' value.
                    ProgressBar1.Value = CInt(counter * 100 / readerdir.BaseStream.Length)
                Catch ex As Exception
                End Try
                Application.DoEvents()
            Loop
        Finally
            readerdir.Close()
            writerPlaylist.Close()
        End Try


        'filechange erkennen und shufflereset abfangen
        If CurrentPlaylist <> "" AndAlso File.Exists(DAT_Playlist) Then
            Dim readerPlaylist As New StreamReader(DAT_Playlist)

            If CurrentPlaylist <> readerPlaylist.ReadToEnd Then
                DAT_Shuffle = True
            End If

            readerPlaylist.Close()
        End If
    End Function

    ''' <summary>
    ''' Writes the non-empty lines of DAT_Playlist to DAT_PlaylistShuffle in random order, then
    ''' resets the playlist's "_lastPlayed" to 0, so the next track is the first of the new order.
    ''' </summary>
    Public Function ShuffleMP3() As Boolean
        Dim ProgressCount As Double
        Dim readerdir As New StreamReader(DAT_Playlist)
        Dim writerPlaylist As New StreamWriter(DAT_PlaylistShuffle, False)

        Dim MyShuffle As Random = New Random()
        Dim MyMp3 As String = ""
        Dim randindex As Double


        'Puffer
        Dim arrPlaylist As ArrayList = New ArrayList


        'alle daten in array lesen
        Do While readerdir.EndOfStream = False
            MyMp3 = readerdir.ReadLine
            If MyMp3 <> "" Then arrPlaylist.Add(MyMp3)
            Application.DoEvents()
        Loop
        readerdir.Close()


        ' shuffle array
        Label_Scan.Text = "(Playlist " & PLS_Current & ") shuffling music..."
        Dim iinitial As Double = arrPlaylist.Count

        While arrPlaylist.Count <> 0
            ' Each remaining index, 0 to Count-1, is equally likely.
            randindex = MyShuffle.Next(arrPlaylist.Count)

            ProgressCount += 1

            'nicht schreiben, wenn leer (könnnte allerdings gewünscht sein, um den shuffle zu unterbrechen)
            If arrPlaylist.Item(randindex) <> "" Then writerPlaylist.WriteLine(arrPlaylist.Item(randindex))

            ' Remove takes out the first equal entry. Equal paths are interchangeable, so one copy
            ' is consumed per pass.
            arrPlaylist.Remove(arrPlaylist.Item(randindex))

            Try
                ProgressBar1.Value = CInt(ProgressCount * 100 / iinitial)
            Catch ex As Exception
            End Try
            Application.DoEvents()
        End While

        'end
        writerPlaylist.Close()

        ' set counter
        Config_Save(PLS_Current & "_lastPlayed", "0", PLS_LastPlayed, False, False)

        LoadMusicPlaylist()
    End Function

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
        Catch ex As Exception
        End Try
    End Sub


End Class
