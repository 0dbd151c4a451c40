Namespace VideoConverter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Adder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Adder))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.LblFiles = New System.Windows.Forms.Label()
        Me.timerFrames = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Pbuser1 = New ColorProgressBar()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(141, 110)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(282, 29)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Cancella"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LblTitle
        '
        Me.LblTitle.BackColor = System.Drawing.Color.Transparent
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblTitle.Location = New System.Drawing.Point(134, 9)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(273, 26)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "Adding:"
        '
        'LblFiles
        '
        Me.LblFiles.BackColor = System.Drawing.Color.Transparent
        Me.LblFiles.Location = New System.Drawing.Point(138, 52)
        Me.LblFiles.Name = "LblFiles"
        Me.LblFiles.Size = New System.Drawing.Size(282, 55)
        Me.LblFiles.TabIndex = 3
        '
        'timerFrames
        '
        Me.timerFrames.Enabled = True
        Me.timerFrames.Interval = 500
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Location = New System.Drawing.Point(7, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(121, 156)
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'Pbuser1
        '
        Me.Pbuser1.BackColor = System.Drawing.Color.Transparent
        Me.Pbuser1.Location = New System.Drawing.Point(138, 33)
        Me.Pbuser1.Maximum = 100
        Me.Pbuser1.Minimum = 0
        Me.Pbuser1.Name = "Pbuser1"
        Me.Pbuser1.PbColor = System.Drawing.Color.Pink
        Me.Pbuser1.Size = New System.Drawing.Size(282, 16)
        Me.Pbuser1.TabIndex = 4
        Me.Pbuser1.Value = 0
        '
        'Adder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(432, 149)
        Me.ControlBox = False
        Me.Controls.Add(Me.Pbuser1)
        Me.Controls.Add(Me.LblFiles)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Adder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Adding"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents LblFiles As System.Windows.Forms.Label
    Friend WithEvents timerFrames As System.Windows.Forms.Timer
    Friend WithEvents Pbuser1 As ColorProgressBar
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
End Namespace
