''' <summary>
''' Shows the playlist names from the PLS_Playlist file in a combo box, placed right-aligned with
''' the main form and below it, or above it when it would pass the working area, then fades in.
''' Loading a different name saves it, rebuilds the playlist data and plays the next track. Every
''' exit fades the form out and disposes it.
''' </summary>
Public Class Form_Playlist
    ''' <summary>
    ''' Set as the form height before placement, so the above-or-below check uses this height.
    ''' </summary>
    Dim FRM_Height As Integer = 26

    Private Sub Form_Playlist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Opacity = 0
        Dim PLS_Line As String
        Dim PLS_FILE As System.IO.StreamReader
        Dim FRM_X, FRM_Y As Integer

        load_Background(BackgroundImage, PIC_Background_Cover)

        FRM_X = Form_Main.Location.X + Form_Main.Width - Me.Width
        FRM_Y = Form_Main.Location.Y

        If FRM_X < 0 Then FRM_X = 0

        Me.Height = FRM_Height
        ' Example: main form at Y 700 and 200 high, with a working area 900 high, gives 700+26+200
        ' > 900, so the form goes above it at Y 673.
        If FRM_Y + Me.Height + Form_Main.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            FRM_Y = FRM_Y - 1 - Me.Height
        Else
            FRM_Y = FRM_Y + Form_Main.Height + 1
        End If

        Me.Location = New Point(FRM_X, FRM_Y)

        TopMost = Form_Main.TopMost ' // New form's always on top like the main form

        Me.Height = FRM_Height
        Me.Show()
        Application.DoEvents() ' // Ensures form is drawn

        PLS_Line = ""
        PLS_FILE = New System.IO.StreamReader(PLS_Playlist)
        Do While Not PLS_FILE.EndOfStream
            PLS_Line = PLS_FILE.ReadLine
            If PLS_Line <> "" Then ComboBox_Playlist.Items.Add(PLS_Line)
        Loop
        PLS_FILE.Close()

        ' Preselects the active playlist, so pressing Load with no change skips the reload.
        If PLS_Current <> "" Then ComboBox_Playlist.SelectedItem = PLS_Current

        fadeForm(Me, 1, 5)

        IMG_Close.Select()

    End Sub

    Private Sub Button_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Load.Click

        ' Reloads only for a different name, but the next track plays either way.
        If PLS_Current <> ComboBox_Playlist.Text Then
            Config_Save("currentPlaylist", ComboBox_Playlist.Text, "", False, False)

            Init_Playlist()

            Me.Hide()
            ' If either playlist data file is missing, the directories are rescanned and
            ' reshuffled before loading.
            If Not (System.IO.File.Exists(DAT_Playlist)) Or Not (System.IO.File.Exists(DAT_PlaylistShuffle)) Then
                DAT_ScanDir = True
                DAT_Shuffle = True
                scanPlaylistDirs()
            End If

            LoadMusicPlaylist()
            LoadMusicBlacklist()
        End If

        Form_Main.MP3_PlayNext()
        fadeForm(Me, 0, 5)
        Me.Dispose()
        Me.Close()
    End Sub


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)) ' // Draw black border around background

        Catch ex As Exception
        End Try
    End Sub

    Private Sub IMG_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IMG_Close.Click
        fadeForm(Me, 0, 5)
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub Button_Manage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Manage.Click
        fadeForm(Me, 0, 5)
        Me.Dispose()
        Me.Close()

        Form_Main.Show_Config(False)
    End Sub
End Class
