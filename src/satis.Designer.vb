<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class satis
    Inherits System.Windows.Forms.Form

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı'nı kullanarak değiştirilebilir.
    'Kod düzenleyici kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SMASA = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.L_ANOSU = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.XGrid1 = New eyaz.XGrid()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Masa"
        '
        'SMASA
        '
        Me.SMASA.Location = New System.Drawing.Point(112, 6)
        Me.SMASA.Name = "SMASA"
        Me.SMASA.Size = New System.Drawing.Size(100, 20)
        Me.SMASA.TabIndex = 1
        Me.SMASA.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(218, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = ""
        '
        'L_ANOSU
        '
        Me.L_ANOSU.Location = New System.Drawing.Point(324, 6)
        Me.L_ANOSU.Name = "L_ANOSU"
        Me.L_ANOSU.Size = New System.Drawing.Size(100, 20)
        Me.L_ANOSU.TabIndex = 3
        Me.L_ANOSU.Text = "0"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(430, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(536, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(642, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(748, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 20)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "0"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(854, 6)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox4.TabIndex = 8
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 33)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 9
        '
        'XGrid1
        '
        Me.XGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XGrid1.Location = New System.Drawing.Point(6, 70)
        Me.XGrid1.Name = "XGrid1"
        Me.XGrid1.Size = New System.Drawing.Size(1000, 620)
        Me.XGrid1.TabIndex = 10
        '
        'satis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 700)
        Me.Controls.Add(Me.XGrid1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.L_ANOSU)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.SMASA)
        Me.Controls.Add(Me.Label1)
        Me.Name = "satis"
        Me.Text = "Masa Adisyon"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
