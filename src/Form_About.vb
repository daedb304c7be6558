Public Class Form_About

#Region "LOCAL VARIABLES"
#End Region

#Region "FADEDIN / FADEDOUT"

    Private Sub Form_About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'USE FORM FADED EFFECT
        Me.Opacity = 0

        'SET TOPMOST STATUS
        Me.TopMost = Form_Main.TopMost

        'INIT LABELS
        Label_Title.Text = PRG_Name & " v" & PRG_Version
        Label_C.Text = PRG_Copyright & " - " & WEB_Site_URL

        'SHOW FADED
        Me.Show()
        Call fadeForm(Me, 1, 5)
    End Sub

#End Region

#Region "OPTIONS"
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            ' WIDTH - 1 AND HEIGHT - 1 KEEP THE RIGHT AND BOTTOM EDGES VISIBLE, E.G. A 300 BY 200
            ' FORM GETS LINES AT X = 299 AND Y = 199.
            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, Width - 1, Height - 1))
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "CLOSE BUTTON,..."

    Private Sub IMG_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IMG_Close.Click
        'WINDOWS SMALL SIZE
        Form_Main.setWindowSize()

        'CLOSE FORM
        Call fadeForm(Me, 0, 5)
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub Timer_POS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_POS.Tick
        Timer_POS.Enabled = False
        ' THE CURSOR STAYS 8 PIXELS INSIDE THE TOP LEFT CORNER.
        Me.Location = New Point(Cursor.Position.X - 8, Cursor.Position.Y - 8)
        Timer_POS.Enabled = True
    End Sub

    Private Sub Form_About_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer_POS.Enabled = True
        End If
    End Sub

    Private Sub Form_About_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer_POS.Enabled = False
        End If
    End Sub

#End Region

    Private Sub Label_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_C.Click

        'OPEN SITE
        System.Diagnostics.Process.Start(WEB_Site_URL)
    End Sub
End Class
