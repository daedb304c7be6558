''' <summary>
''' Lets the user enter the e-mail they donated with and check it against the site's donation
''' record. Register saves the trimmed address as "donateMail" in the config and calls Donate_Check.
''' It then reads the shared PRG_Donate and PRG_Donate_Last_State to choose the message in
''' Label_State.
''' </summary>
Public Class Form_Donate

    Private Sub Form_Donate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Opacity = 0
        Me.TopMost = Form_Main.TopMost
        Label_Title.Text = PRG_Name & " v" & PRG_Version
        TextBox_Mail.Text = Config_Read("donateMail")
        Me.Show()
        Call fadeForm(Me, 1, 5)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            ' Width - 1 and Height - 1 keep the right and bottom edges of the black frame inside
            ' the window.
            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, Width - 1, Height - 1))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub IMG_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IMG_Close.Click
        Call fadeForm(Me, 0, 5)
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub Label_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Donate.Click
        System.Diagnostics.Process.Start(WEB_Site_URL & "donate")
    End Sub

    ''' <summary>
    ''' Saves the e-mail and asks the site at once whether it has donated.
    ''' </summary>
    Private Sub Button_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Register.Click
        If Trim(TextBox_Mail.Text) = "" Then
            my_MsgBox("Please enter the e-mail address you donated with.", MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' This must come before Donate_Check, which reads the address from the config file, not
        ' from the text box. Passing zero days then makes it ask the server whatever answer it
        ' already holds.
        Config_Save("donateMail", Trim(TextBox_Mail.Text))
        Donate_Check(0)
        If PRG_Donate Then
            Label_State.Text = "Thank you! Your donation was found."
        ElseIf PRG_Donate_Last_State = "E" Then
            Label_State.Text = "The donation could not be checked. Please try again later."
        Else
            Label_State.Text = "No donation was found for this e-mail."
        End If
    End Sub
End Class
