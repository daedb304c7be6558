''' <summary>
''' Shows a borderless help window that fades in on load and can be dragged with the left mouse
''' button, and lets the user choose whether help appears again, stored as "showHelp" Y or N;
''' closing saves that choice, fades out and has the main form reset its size.
''' </summary>
Public Class Form_Help

    Private Sub Form_Help_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' INIT
        Me.Opacity = 0
        Me.TopMost = Form_Main.TopMost

        Me.Label_Title.Text = PRG_Name & " v" & PRG_Version

        ' Only an exact "Y" checks the box; any other stored value leaves it unchecked.
        If Config_Read("showHelp", "", False) = "Y" Then
            Me.CheckBox_Help.Checked = True
        Else
            Me.CheckBox_Help.Checked = False
        End If

        ' Shown first because Opacity starts at 0, so fadeForm can raise it visibly.
        Me.Show()
        fadeForm(Me, 1, 10)

    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)

        ' Subtracting 1 keeps the right and bottom border edges inside the drawable area.
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))

    End Sub

    Private Sub IMG_Close_Click(sender As System.Object, e As System.EventArgs) Handles IMG_Close.Click

        If Me.CheckBox_Help.Checked Then
            Config_Save("showHelp", "Y", "", False, False)
        Else
            Config_Save("showHelp", "N", "", False, False)
        End If

        ' fade off
        fadeForm(Me, 0, 5)

        ' show again
        Form_Main.setWindowSize()

        Me.Dispose()
        Me.Close()

    End Sub

    Private Sub Timer_POS_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_POS.Tick

        ' Move the window
        Timer_POS.Enabled = False
        ' The window's top-left corner snaps 8 pixels up-left of the cursor rather than keeping
        ' the original grab offset.
        Me.Location = New Point(Windows.Forms.Cursor.Position.X - 8, Windows.Forms.Cursor.Position.Y - 8)
        Timer_POS.Enabled = True

    End Sub

    Private Sub Form_Help_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' Move the window
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' While the button is held, each tick moves the window to the cursor, and MouseUp
            ' stops it.
            Timer_POS.Enabled = True
        End If

    End Sub

    Private Sub Form_Help_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        ' Move the window
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer_POS.Enabled = False
        End If

    End Sub

End Class
