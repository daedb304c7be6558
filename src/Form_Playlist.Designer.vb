<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Playlist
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Playlist))
        Me.ComboBox_Playlist = New System.Windows.Forms.ComboBox()
        Me.Button_Load = New System.Windows.Forms.Button()
        Me.IMG_Close = New System.Windows.Forms.PictureBox()
        Me.Button_Manage = New System.Windows.Forms.Button()
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBox_Playlist
        '
        Me.ComboBox_Playlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Playlist.FormattingEnabled = True
        Me.ComboBox_Playlist.Location = New System.Drawing.Point(2, 2)
        Me.ComboBox_Playlist.Name = "ComboBox_Playlist"
        Me.ComboBox_Playlist.Size = New System.Drawing.Size(282, 21)
        Me.ComboBox_Playlist.TabIndex = 0
        '
        'Button_Load
        '
        Me.Button_Load.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Load.Location = New System.Drawing.Point(290, 1)
        Me.Button_Load.Name = "Button_Load"
        Me.Button_Load.Size = New System.Drawing.Size(93, 23)
        Me.Button_Load.TabIndex = 1
        Me.Button_Load.Text = "Load playlist"
        Me.Button_Load.UseVisualStyleBackColor = True
        '
        'IMG_Close
        '
        Me.IMG_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Close.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Close.BackgroundImage = CType(resources.GetObject("IMG_Close.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Close.Location = New System.Drawing.Point(490, 5)
        Me.IMG_Close.Name = "IMG_Close"
        Me.IMG_Close.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Close.TabIndex = 6
        Me.IMG_Close.TabStop = False
        '
        'Button_Manage
        '
        Me.Button_Manage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Manage.Location = New System.Drawing.Point(389, 1)
        Me.Button_Manage.Name = "Button_Manage"
        Me.Button_Manage.Size = New System.Drawing.Size(93, 23)
        Me.Button_Manage.TabIndex = 7
        Me.Button_Manage.Text = "Manage"
        Me.Button_Manage.UseVisualStyleBackColor = True
        '
        'Form_Playlist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(517, 26)
        Me.Controls.Add(Me.Button_Manage)
        Me.Controls.Add(Me.ComboBox_Playlist)
        Me.Controls.Add(Me.IMG_Close)
        Me.Controls.Add(Me.Button_Load)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_Playlist"
        Me.Text = "Form_Playlist"
        Me.TopMost = True
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBox_Playlist As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Load As System.Windows.Forms.Button
    Friend WithEvents IMG_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Manage As System.Windows.Forms.Button
End Class
