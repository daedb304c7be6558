<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_About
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_About))
        Me.Label_Title = New System.Windows.Forms.Label
        Me.Label_C = New System.Windows.Forms.Label
        Me.IMG_Close = New System.Windows.Forms.PictureBox
        Me.Label_Info1 = New System.Windows.Forms.Label
        Me.Label_Info2 = New System.Windows.Forms.Label
        Me.Timer_POS = New System.Windows.Forms.Timer(Me.components)
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Title
        '
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.Black
        Me.Label_Title.Location = New System.Drawing.Point(12, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(459, 18)
        Me.Label_Title.TabIndex = 0
        Me.Label_Title.Text = "Shuffle Music Player"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_C
        '
        Me.Label_C.BackColor = System.Drawing.Color.Transparent
        Me.Label_C.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_C.ForeColor = System.Drawing.Color.Black
        Me.Label_C.Location = New System.Drawing.Point(12, 28)
        Me.Label_C.Name = "Label_C"
        Me.Label_C.Size = New System.Drawing.Size(459, 18)
        Me.Label_C.TabIndex = 1
        Me.Label_C.Text = "(C)"
        Me.Label_C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.IMG_Close.TabIndex = 6
        Me.IMG_Close.TabStop = False
        '
        'Label_Info1
        '
        Me.Label_Info1.BackColor = System.Drawing.Color.Transparent
        Me.Label_Info1.ForeColor = System.Drawing.Color.Black
        Me.Label_Info1.Location = New System.Drawing.Point(12, 65)
        Me.Label_Info1.Name = "Label_Info1"
        Me.Label_Info1.Size = New System.Drawing.Size(459, 18)
        Me.Label_Info1.TabIndex = 7
        Me.Label_Info1.Text = "Icons by IconsETC - icons.mysitemyway.com"
        Me.Label_Info1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Info2
        '
        Me.Label_Info2.BackColor = System.Drawing.Color.Transparent
        Me.Label_Info2.ForeColor = System.Drawing.Color.Black
        Me.Label_Info2.Location = New System.Drawing.Point(12, 91)
        Me.Label_Info2.Name = "Label_Info2"
        Me.Label_Info2.Size = New System.Drawing.Size(459, 35)
        Me.Label_Info2.TabIndex = 8
        Me.Label_Info2.Text = "This software use the irrKlang C++ audio library - http://www.ambiera.com/irrklang" & _
            vbCrLf & "and the UltraID3Lib library - http://www.UltraID3Lib.com"
        Me.Label_Info2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer_POS
        '
        Me.Timer_POS.Interval = 10
        '
        'Form_About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(483, 136)
        Me.Controls.Add(Me.Label_Info2)
        Me.Controls.Add(Me.Label_Info1)
        Me.Controls.Add(Me.IMG_Close)
        Me.Controls.Add(Me.Label_C)
        Me.Controls.Add(Me.Label_Title)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_About"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Label_C As System.Windows.Forms.Label
    Friend WithEvents IMG_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Info1 As System.Windows.Forms.Label
    Friend WithEvents Label_Info2 As System.Windows.Forms.Label
    Friend WithEvents Timer_POS As System.Windows.Forms.Timer
End Class
