<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Cover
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Cover))
        Me.PictureBox_Cover = New System.Windows.Forms.PictureBox()
        Me.Timer_Hide = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Show = New System.Windows.Forms.Timer(Me.components)
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.Label_Album = New System.Windows.Forms.Label()
        Me.Label_Author = New System.Windows.Forms.Label()
        CType(Me.PictureBox_Cover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox_Cover
        '
        Me.PictureBox_Cover.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Cover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Cover.Image = CType(resources.GetObject("PictureBox_Cover.Image"), System.Drawing.Image)
        Me.PictureBox_Cover.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Cover.Name = "PictureBox_Cover"
        Me.PictureBox_Cover.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox_Cover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Cover.TabIndex = 8
        Me.PictureBox_Cover.TabStop = False
        '
        'Timer_Hide
        '
        Me.Timer_Hide.Interval = 5000
        '
        'Timer_Show
        '
        Me.Timer_Show.Interval = 10
        '
        'Label_Title
        '
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.ForeColor = System.Drawing.Color.Black
        Me.Label_Title.Location = New System.Drawing.Point(107, 9)
        Me.Label_Title.MaximumSize = New System.Drawing.Size(165, 13)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(165, 13)
        Me.Label_Title.TabIndex = 10
        Me.Label_Title.Text = "Title"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Album
        '
        Me.Label_Album.BackColor = System.Drawing.Color.Transparent
        Me.Label_Album.ForeColor = System.Drawing.Color.Black
        Me.Label_Album.Location = New System.Drawing.Point(107, 45)
        Me.Label_Album.MaximumSize = New System.Drawing.Size(165, 26)
        Me.Label_Album.Name = "Label_Album"
        Me.Label_Album.Size = New System.Drawing.Size(165, 26)
        Me.Label_Album.TabIndex = 11
        Me.Label_Album.Text = "Album"
        '
        'Label_Author
        '
        Me.Label_Author.BackColor = System.Drawing.Color.Transparent
        Me.Label_Author.ForeColor = System.Drawing.Color.Black
        Me.Label_Author.Location = New System.Drawing.Point(107, 27)
        Me.Label_Author.MaximumSize = New System.Drawing.Size(165, 13)
        Me.Label_Author.Name = "Label_Author"
        Me.Label_Author.Size = New System.Drawing.Size(165, 13)
        Me.Label_Author.TabIndex = 12
        Me.Label_Author.Text = "Author"
        Me.Label_Author.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form_Cover
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(279, 100)
        Me.Controls.Add(Me.Label_Author)
        Me.Controls.Add(Me.Label_Album)
        Me.Controls.Add(Me.Label_Title)
        Me.Controls.Add(Me.PictureBox_Cover)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_Cover"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        CType(Me.PictureBox_Cover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox_Cover As System.Windows.Forms.PictureBox
    Friend WithEvents Timer_Hide As System.Windows.Forms.Timer
    Friend WithEvents Timer_Show As System.Windows.Forms.Timer
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Label_Album As System.Windows.Forms.Label
    Friend WithEvents Label_Author As System.Windows.Forms.Label
End Class
