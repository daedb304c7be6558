''' <summary>
''' Shows a topmost pop-up with the current track's cover picture and ID3 title, artist and album.
''' On load it picks a screen corner from DAT_Cover_Pos and moves off the main form if they would
''' overlap. It then starts fully transparent and fades in. Timer_Show raises PRV_Opacity by 0.01
''' per tick up to 1. Timer_Hide then waits DAT_Cover_Time seconds and fades the form back out
''' before disposing it. A click runs FadeNow, which fades out at once from whatever opacity has
''' been reached.
''' </summary>
Public Class Form_Cover
    ''' <summary>
    ''' Current fade level from 0 to 1, shared by both timers and FadeNow so each picks up where the
    ''' other stopped.
    ''' </summary>
    Dim PRV_Opacity As Double
    ''' <summary>
    ''' Height used for bottom-corner placement and applied on load; public, so it can be changed
    ''' before the form loads.
    ''' </summary>
    Public FRM_Height As Integer = 100

    Private Sub Form_Cover_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Forwards key presses so the main form's shortcuts still work while the cover has focus.
        Form_Main.Form_Main_KeyUp(sender, e)
    End Sub

    '*** Load form and set location
    Private Sub Form_Cover_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set background
        Load_Background(Me.BackgroundImage, PIC_Background_Cover)

        'set style
        Label_Title.ForeColor = Color.FromArgb(COLOR_Cover)
        Label_Album.ForeColor = Color.FromArgb(COLOR_Cover)
        Label_Author.ForeColor = Color.FromArgb(COLOR_Cover)

        '*** cover also neeeds to be aligned with whereever main is located
        Dim frmX As Integer
        Dim frmY As Integer

        '*** Position of CoverFrame
        If DAT_Cover_Pos = "TL" Then
            frmX = 0
            frmY = 0
        ElseIf DAT_Cover_Pos = "TR" Then
            ' Right-aligned, for example a working width of 1920 and a form width of 300 give x =
            ' 1620.
            frmX = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
            frmY = 0
        ElseIf DAT_Cover_Pos = "BL" Then
            frmX = 0
            frmY = Screen.PrimaryScreen.WorkingArea.Height - FRM_Height
        Else 'DAT_Cover_Pos = "BR" 
            frmX = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
            frmY = Screen.PrimaryScreen.WorkingArea.Height - FRM_Height
        End If

        '*** Fix overlapping MainFrame
        Dim yFrom As Integer = Form_Main.Location.Y
        Dim yTo As Integer = Form_Main.Location.Y + Form_Main.Height
        ' Applies only when the main form lies wholly inside the cover's vertical band, e.g. a
        ' band of 980–1080 and a main form at 1000 with height 50.
        If yFrom >= frmY And yTo <= frmY + FRM_Height Then
            'überlappt, also korrigieren
            frmY = Form_Main.Location.Y
            ' Goes above the main form with a 1-pixel gap when placing it below would pass the
            ' bottom of the working area; otherwise it goes below.
            If frmY + Me.Height + Form_Main.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                frmY = frmY - 1 - Me.Height 'oberhalb
            Else
                frmY = frmY + Form_Main.Height + 1 'unterhalb
            End If
        End If

        'show form and set location
        Me.Height = FRM_Height
        Me.Location = New Point(frmX, frmY)
        Me.TopMost = True
        Me.Height = FRM_Height
        ' Starts invisible so Timer_Show can fade it in.
        Me.Opacity = 0
        Me.Show()

        'Cover
        If Form_Main.COVER_CurrentPictureFrame IsNot Nothing Then
            If Form_Main.COVER_CurrentPictureFrame.Picture IsNot Nothing Then
                Me.PictureBox_Cover.Image = Form_Main.COVER_CurrentPictureFrame.Picture
            End If
        End If

        'id3
        Me.Label_Title.Text = DAT_ID3_Name
        Me.Label_Author.Text = DAT_ID3_Artist
        Me.Label_Album.Text = DAT_ID3_Album
        Application.DoEvents()

        'Timer
        PRV_Opacity = 0
        Timer_Show.Enabled = True
    End Sub

    '*** Paint color border
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
        Catch ex As Exception
        End Try
    End Sub

    '*** Close Cover
    Public Sub Close_Cover()
        Form_Main.setWindowSize()
        Me.Dispose()
        Me.Close()
    End Sub

    '*** Fade Form 
    Private Sub Timer_Show_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Show.Tick
        ' Stops the timer during the tick so DoEvents can't re-enter it; it is re-armed only while
        ' the fade continues.
        Timer_Show.Enabled = False
        PRV_Opacity = PRV_Opacity + 0.01
        If PRV_Opacity >= 1 Then
            PRV_Opacity = 1
            ' Full opacity is reached after about 100 ticks; the first hide tick waits the
            ' configured number of seconds.
            Timer_Hide.Interval = DAT_Cover_Time * 1000
            Timer_Hide.Enabled = True
        Else
            Me.Opacity = PRV_Opacity
            Timer_Show.Enabled = True
        End If
        Application.DoEvents()
    End Sub
    Private Sub Timer_Hide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Hide.Tick
        Timer_Hide.Enabled = False
        PRV_Opacity = PRV_Opacity - 0.01
        If PRV_Opacity <= 0 Then
            Timer_Hide.Enabled = False
            Me.Dispose()
            Me.Close()
        Else
            Me.Opacity = PRV_Opacity
            ' After the hold, the fade-out steps every 10 ms.
            Timer_Hide.Interval = 10
            Timer_Hide.Enabled = True
        End If
        Application.DoEvents()
    End Sub
    Public Sub FadeNow()
        Timer_Show.Enabled = False
        Timer_Hide.Enabled = False
        ' Fades down in steps of 0.01 about every 3 ms, blocking the caller until done.
        Dim counter As Double = PRV_Opacity
        Do While counter >= 0
            Me.Opacity = counter
            System.Threading.Thread.Sleep(3)
            Application.DoEvents()
            counter += -0.01
        Loop
        Me.Dispose()
        Me.Close()
    End Sub


    Private Sub PictureBox_Cover_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    Me.Click, Label_Author.Click, Label_Album.Click, Label_Title.Click, PictureBox_Cover.Click
        FadeNow()
    End Sub
End Class
