<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Donate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Donate))
        Me.Label_Title = New System.Windows.Forms.Label
        Me.Label_Donate = New System.Windows.Forms.Label
        Me.IMG_Close = New System.Windows.Forms.PictureBox
        Me.TextBox_Mail = New System.Windows.Forms.TextBox
        Me.Button_Register = New System.Windows.Forms.Button
        Me.Label_State = New System.Windows.Forms.Label
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Title
        '
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Title.Location = New System.Drawing.Point(12, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(459, 18)
        Me.Label_Title.TabIndex = 0
        Me.Label_Title.Text = "Shuffle Music Player"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Donate
        '
        Me.Label_Donate.BackColor = System.Drawing.Color.Transparent
        Me.Label_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Donate.Location = New System.Drawing.Point(12, 32)
        Me.Label_Donate.Name = "Label_Donate"
        Me.Label_Donate.Size = New System.Drawing.Size(459, 32)
        Me.Label_Donate.TabIndex = 1
        Me.Label_Donate.Text = "If you like this program, please make a donation: click here to open the donation page." & _
            vbCrLf & "Then enter the e-mail address you donated with and press Register."
        Me.Label_Donate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IMG_Close
        '
        Me.IMG_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Close.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Close.BackgroundImage = CType(resources.GetObject("IMG_Close.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Close.Location = New System.Drawing.Point(462, 4)
        Me.IMG_Close.Name = "IMG_Close"
        Me.IMG_Close.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Close.TabIndex = 5
        Me.IMG_Close.TabStop = False
        '
        'TextBox_Mail
        '
        Me.TextBox_Mail.Location = New System.Drawing.Point(80, 72)
        Me.TextBox_Mail.Name = "TextBox_Mail"
        Me.TextBox_Mail.Size = New System.Drawing.Size(240, 20)
        Me.TextBox_Mail.TabIndex = 2
        '
        'Button_Register
        '
        Me.Button_Register.Location = New System.Drawing.Point(328, 70)
        Me.Button_Register.Name = "Button_Register"
        Me.Button_Register.Size = New System.Drawing.Size(75, 23)
        Me.Button_Register.TabIndex = 3
        Me.Button_Register.Text = "Register"
        Me.Button_Register.UseVisualStyleBackColor = True
        '
        'Label_State
        '
        Me.Label_State.BackColor = System.Drawing.Color.Transparent
        Me.Label_State.Location = New System.Drawing.Point(12, 104)
        Me.Label_State.Name = "Label_State"
        Me.Label_State.Size = New System.Drawing.Size(459, 18)
        Me.Label_State.TabIndex = 4
        Me.Label_State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Donate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(483, 136)
        Me.Controls.Add(Me.Label_State)
        Me.Controls.Add(Me.Button_Register)
        Me.Controls.Add(Me.TextBox_Mail)
        Me.Controls.Add(Me.IMG_Close)
        Me.Controls.Add(Me.Label_Donate)
        Me.Controls.Add(Me.Label_Title)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_Donate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Label_Donate As System.Windows.Forms.Label
    Friend WithEvents IMG_Close As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_Mail As System.Windows.Forms.TextBox
    Friend WithEvents Button_Register As System.Windows.Forms.Button
    Friend WithEvents Label_State As System.Windows.Forms.Label
End Class
