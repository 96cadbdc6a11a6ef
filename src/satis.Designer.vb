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
        Me.PanelUst = New System.Windows.Forms.Panel()
        Me.PanelHarita = New System.Windows.Forms.Panel()
        Me.CB_Yer = New System.Windows.Forms.ComboBox()
        Me.PanelMasa = New System.Windows.Forms.Panel()
        Me.PanelAdisyon = New System.Windows.Forms.Panel()
        Me.PanelButon = New System.Windows.Forms.Panel()
        Me.PanelUrun = New System.Windows.Forms.Panel()
        Me.CB_Panel = New System.Windows.Forms.ComboBox()
        Me.FLP_Urun = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.B_Masalar = New System.Windows.Forms.Button()
        Me.B_Tasi = New System.Windows.Forms.Button()
        Me.B_Yazdir = New System.Windows.Forms.Button()
        Me.B_TutarKapat = New System.Windows.Forms.Button()
        Me.B_UrunKapat = New System.Windows.Forms.Button()
        Me.B_Parcali = New System.Windows.Forms.Button()
        Me.PanelUst.SuspendLayout()
        Me.PanelHarita.SuspendLayout()
        Me.PanelAdisyon.SuspendLayout()
        Me.PanelButon.SuspendLayout()
        Me.PanelUrun.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.Text = "Masa"
        '
        'SMASA
        '
        Me.SMASA.Location = New System.Drawing.Point(46, 9)
        Me.SMASA.Name = "SMASA"
        Me.SMASA.Size = New System.Drawing.Size(140, 20)
        Me.SMASA.Text = ""
        Me.SMASA.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(190, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 20)
        Me.Label5.Text = "Adisyon No"
        '
        'L_ANOSU
        '
        Me.L_ANOSU.Location = New System.Drawing.Point(265, 9)
        Me.L_ANOSU.Name = "L_ANOSU"
        Me.L_ANOSU.Size = New System.Drawing.Size(60, 20)
        Me.L_ANOSU.Text = "0"
        Me.L_ANOSU.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(330, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 20)
        Me.Label6.Text = "Müşteri"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(385, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 20)
        Me.Label2.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(570, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 20)
        Me.Label7.Text = "Toplam"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(620, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 20)
        Me.Label15.Text = "0"
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(880, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 20)
        Me.Label3.Text = "Kişi"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New System.Drawing.Point(720, 6)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox4.TabIndex = 8
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(918, 6)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 20)
        Me.TextBox1.TabIndex = 9
        Me.TextBox1.Text = "1"
        '
        'PanelUst
        '
        Me.PanelUst.Controls.Add(Me.Label3)
        Me.PanelUst.Controls.Add(Me.TextBox1)
        Me.PanelUst.Controls.Add(Me.ComboBox4)
        Me.PanelUst.Controls.Add(Me.Label15)
        Me.PanelUst.Controls.Add(Me.Label7)
        Me.PanelUst.Controls.Add(Me.Label2)
        Me.PanelUst.Controls.Add(Me.Label6)
        Me.PanelUst.Controls.Add(Me.L_ANOSU)
        Me.PanelUst.Controls.Add(Me.Label5)
        Me.PanelUst.Controls.Add(Me.SMASA)
        Me.PanelUst.Controls.Add(Me.Label1)
        Me.PanelUst.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelUst.Name = "PanelUst"
        Me.PanelUst.Size = New System.Drawing.Size(1012, 36)
        '
        'CB_Yer
        '
        Me.CB_Yer.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_Yer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Yer.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CB_Yer.Name = "CB_Yer"
        '
        'PanelMasa
        '
        Me.PanelMasa.AutoScroll = True
        Me.PanelMasa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMasa.Name = "PanelMasa"
        '
        'PanelHarita
        '
        Me.PanelHarita.Controls.Add(Me.PanelMasa)
        Me.PanelHarita.Controls.Add(Me.CB_Yer)
        Me.PanelHarita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelHarita.Name = "PanelHarita"
        '
        'XGrid1
        '
        Me.XGrid1.Dock = System.Windows.Forms.DockStyle.Left
        Me.XGrid1.Name = "XGrid1"
        Me.XGrid1.Size = New System.Drawing.Size(520, 600)
        Me.XGrid1.TabIndex = 10
        '
        'B_Masalar
        '
        Me.B_Masalar.Location = New System.Drawing.Point(6, 6)
        Me.B_Masalar.Name = "B_Masalar"
        Me.B_Masalar.Size = New System.Drawing.Size(150, 48)
        Me.B_Masalar.Text = "Masalar"
        '
        'B_Tasi
        '
        Me.B_Tasi.Location = New System.Drawing.Point(162, 6)
        Me.B_Tasi.Name = "B_Tasi"
        Me.B_Tasi.Size = New System.Drawing.Size(150, 48)
        Me.B_Tasi.Text = "Masa Taşı / Birleştir"
        '
        'B_Yazdir
        '
        Me.B_Yazdir.Location = New System.Drawing.Point(318, 6)
        Me.B_Yazdir.Name = "B_Yazdir"
        Me.B_Yazdir.Size = New System.Drawing.Size(150, 48)
        Me.B_Yazdir.Text = "Adisyon Yazdır"
        '
        'B_TutarKapat
        '
        Me.B_TutarKapat.Location = New System.Drawing.Point(474, 6)
        Me.B_TutarKapat.Name = "B_TutarKapat"
        Me.B_TutarKapat.Size = New System.Drawing.Size(150, 48)
        Me.B_TutarKapat.Text = "Tutarı Kapat"
        '
        'B_UrunKapat
        '
        Me.B_UrunKapat.Location = New System.Drawing.Point(630, 6)
        Me.B_UrunKapat.Name = "B_UrunKapat"
        Me.B_UrunKapat.Size = New System.Drawing.Size(150, 48)
        Me.B_UrunKapat.Text = "Ürünleri Kapat"
        '
        'B_Parcali
        '
        Me.B_Parcali.Location = New System.Drawing.Point(786, 6)
        Me.B_Parcali.Name = "B_Parcali"
        Me.B_Parcali.Size = New System.Drawing.Size(150, 48)
        Me.B_Parcali.Text = "Parçalı Öde"
        '
        'PanelButon
        '
        Me.PanelButon.Controls.Add(Me.B_Parcali)
        Me.PanelButon.Controls.Add(Me.B_UrunKapat)
        Me.PanelButon.Controls.Add(Me.B_TutarKapat)
        Me.PanelButon.Controls.Add(Me.B_Yazdir)
        Me.PanelButon.Controls.Add(Me.B_Tasi)
        Me.PanelButon.Controls.Add(Me.B_Masalar)
        Me.PanelButon.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButon.Name = "PanelButon"
        Me.PanelButon.Size = New System.Drawing.Size(1012, 60)
        '
        'CB_Panel
        '
        Me.CB_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_Panel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Panel.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CB_Panel.Name = "CB_Panel"
        '
        'FLP_Urun
        '
        Me.FLP_Urun.AutoScroll = True
        Me.FLP_Urun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FLP_Urun.Name = "FLP_Urun"
        '
        'PanelUrun
        '
        Me.PanelUrun.Controls.Add(Me.FLP_Urun)
        Me.PanelUrun.Controls.Add(Me.CB_Panel)
        Me.PanelUrun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelUrun.Name = "PanelUrun"
        '
        'PanelAdisyon
        '
        Me.PanelAdisyon.Controls.Add(Me.PanelUrun)
        Me.PanelAdisyon.Controls.Add(Me.XGrid1)
        Me.PanelAdisyon.Controls.Add(Me.PanelButon)
        Me.PanelAdisyon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAdisyon.Name = "PanelAdisyon"
        Me.PanelAdisyon.Visible = False
        '
        'satis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 700)
        Me.Controls.Add(Me.PanelAdisyon)
        Me.Controls.Add(Me.PanelHarita)
        Me.Controls.Add(Me.PanelUst)
        Me.Name = "satis"
        Me.Text = "Masa Adisyon"
        Me.PanelUst.ResumeLayout(False)
        Me.PanelUst.PerformLayout()
        Me.PanelHarita.ResumeLayout(False)
        Me.PanelAdisyon.ResumeLayout(False)
        Me.PanelButon.ResumeLayout(False)
        Me.PanelUrun.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelUst As System.Windows.Forms.Panel
    Friend WithEvents PanelHarita As System.Windows.Forms.Panel
    Friend WithEvents CB_Yer As System.Windows.Forms.ComboBox
    Friend WithEvents PanelMasa As System.Windows.Forms.Panel
    Friend WithEvents PanelAdisyon As System.Windows.Forms.Panel
    Friend WithEvents PanelButon As System.Windows.Forms.Panel
    Friend WithEvents PanelUrun As System.Windows.Forms.Panel
    Friend WithEvents CB_Panel As System.Windows.Forms.ComboBox
    Friend WithEvents FLP_Urun As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents B_Masalar As System.Windows.Forms.Button
    Friend WithEvents B_Tasi As System.Windows.Forms.Button
    Friend WithEvents B_Yazdir As System.Windows.Forms.Button
    Friend WithEvents B_TutarKapat As System.Windows.Forms.Button
    Friend WithEvents B_UrunKapat As System.Windows.Forms.Button
    Friend WithEvents B_Parcali As System.Windows.Forms.Button
End Class
