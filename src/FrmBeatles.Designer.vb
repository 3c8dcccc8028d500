<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBeatles
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstSongs = New System.Windows.Forms.ListBox
        Me.picAlbum = New System.Windows.Forms.PictureBox
        CType(Me.picAlbum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstSongs
        '
        Me.lstSongs.FormattingEnabled = True
        Me.lstSongs.ItemHeight = 20
        Me.lstSongs.Location = New System.Drawing.Point(12, 41)
        Me.lstSongs.Name = "lstSongs"
        Me.lstSongs.Size = New System.Drawing.Size(228, 244)
        Me.lstSongs.TabIndex = 0
        '
        'picAlbum
        '
        Me.picAlbum.Location = New System.Drawing.Point(261, 41)
        Me.picAlbum.Name = "picAlbum"
        Me.picAlbum.Size = New System.Drawing.Size(108, 112)
        Me.picAlbum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picAlbum.TabIndex = 1
        Me.picAlbum.TabStop = False
        '
        'FrmBeatles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gold
        Me.ClientSize = New System.Drawing.Size(636, 370)
        Me.Controls.Add(Me.picAlbum)
        Me.Controls.Add(Me.lstSongs)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FrmBeatles"
        Me.Text = "Beatles Songs"
        CType(Me.picAlbum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstSongs As System.Windows.Forms.ListBox
    Friend WithEvents picAlbum As System.Windows.Forms.PictureBox

End Class
