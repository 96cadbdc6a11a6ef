<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xpmasa
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label_ustsol = New System.Windows.Forms.Label()
        Me.Label_ustsag = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LABEL_masa = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label_altsol = New System.Windows.Forms.Label()
        Me.Label_altsag = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.resim = New System.Windows.Forms.PictureBox()
        Me.xp_bilgi = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.resim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(170, 39)
        Me.Panel1.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 21)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_ustsol)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_ustsag)
        Me.SplitContainer1.Size = New System.Drawing.Size(170, 18)
        Me.SplitContainer1.SplitterDistance = 84
        Me.SplitContainer1.TabIndex = 1
        '
        'Label_ustsol
        '
        Me.Label_ustsol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_ustsol.Location = New System.Drawing.Point(0, 0)
        Me.Label_ustsol.Name = "Label_ustsol"
        Me.Label_ustsol.Size = New System.Drawing.Size(84, 18)
        Me.Label_ustsol.TabIndex = 0
        Me.Label_ustsol.Text = "Üst Sol"
        Me.Label_ustsol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_ustsag
        '
        Me.Label_ustsag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_ustsag.Location = New System.Drawing.Point(0, 0)
        Me.Label_ustsag.Name = "Label_ustsag"
        Me.Label_ustsag.Size = New System.Drawing.Size(82, 18)
        Me.Label_ustsag.TabIndex = 1
        Me.Label_ustsag.Text = "Üst Sağ"
        Me.Label_ustsag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.LABEL_masa)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(170, 21)
        Me.Panel4.TabIndex = 0
        '
        'LABEL_masa
        '
        Me.LABEL_masa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LABEL_masa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LABEL_masa.Location = New System.Drawing.Point(0, 0)
        Me.LABEL_masa.Name = "LABEL_masa"
        Me.LABEL_masa.Size = New System.Drawing.Size(170, 21)
        Me.LABEL_masa.TabIndex = 0
        Me.LABEL_masa.Text = "Masa"
        Me.LABEL_masa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.SplitContainer2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 120)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(170, 20)
        Me.Panel3.TabIndex = 2
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label_altsol)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label_altsag)
        Me.SplitContainer2.Size = New System.Drawing.Size(170, 20)
        Me.SplitContainer2.SplitterDistance = 84
        Me.SplitContainer2.TabIndex = 0
        '
        'Label_altsol
        '
        Me.Label_altsol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_altsol.Location = New System.Drawing.Point(0, 0)
        Me.Label_altsol.Name = "Label_altsol"
        Me.Label_altsol.Size = New System.Drawing.Size(84, 20)
        Me.Label_altsol.TabIndex = 1
        Me.Label_altsol.Text = "Alt Sol"
        Me.Label_altsol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_altsag
        '
        Me.Label_altsag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_altsag.Location = New System.Drawing.Point(0, 0)
        Me.Label_altsag.Name = "Label_altsag"
        Me.Label_altsag.Size = New System.Drawing.Size(82, 20)
        Me.Label_altsag.TabIndex = 2
        Me.Label_altsag.Text = "Alt Sağ"
        Me.Label_altsag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.resim)
        Me.Panel2.Controls.Add(Me.xp_bilgi)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(170, 81)
        Me.Panel2.TabIndex = 4
        '
        'resim
        '
        Me.resim.BackColor = System.Drawing.Color.Transparent
        Me.resim.BackgroundImage = My.Resources.Resources.adsmasa
        Me.resim.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.resim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.resim.Location = New System.Drawing.Point(0, 0)
        Me.resim.Name = "resim"
        Me.resim.Size = New System.Drawing.Size(170, 63)
        Me.resim.TabIndex = 2
        Me.resim.TabStop = False
        '
        'xp_bilgi
        '
        Me.xp_bilgi.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xp_bilgi.Location = New System.Drawing.Point(0, 63)
        Me.xp_bilgi.Name = "xp_bilgi"
        Me.xp_bilgi.Size = New System.Drawing.Size(170, 18)
        Me.xp_bilgi.TabIndex = 1
        Me.xp_bilgi.Text = "..."
        Me.xp_bilgi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'xpmasa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "xpmasa"
        Me.Size = New System.Drawing.Size(170, 140)
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.resim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents Label_ustsol As Label
    Public WithEvents LABEL_masa As Label
    Public WithEvents Label_ustsag As Label
    Public WithEvents Label_altsol As Label
    Public WithEvents Label_altsag As Label
    Public WithEvents resim As PictureBox
    Public WithEvents xp_bilgi As Label
End Class
