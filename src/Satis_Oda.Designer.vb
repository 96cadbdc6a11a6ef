Partial Class Satis_Oda
    Inherits System.Windows.Forms.Form

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı'nı kullanarak değiştirilebilir.
    'Kod düzenleyici kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Keypad1 = New ADISYON.keypad()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.flw_katlar = New System.Windows.Forms.FlowLayoutPanel()
        Me.flw_odalar = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SMASA = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.L_ANOSU = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.OdaRezID = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.But_Sube1 = New ADISYON.But_Sube()
        Me.LBL_Sube = New System.Windows.Forms.Label()
        Me.L_ANOTU = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ButPan1 = New ADISYON.ButPan()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PAN_KOD = New System.Windows.Forms.Label()
        Me.PAN_ADI = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Tb_Adet = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TB_Porsiyon = New System.Windows.Forms.TextBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Tabpage = New System.Windows.Forms.TabPage()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.MaliAdisyon = New System.Windows.Forms.CheckBox()
        'Declared by the form but not shown on this screen.
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DGV2 = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.ListBox8 = New System.Windows.Forms.ListBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.Tabpage.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.Keypad1)
        Me.GroupBox1.Controls.Add(Me.PictureBox6)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(356, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 380)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Garson Girişi"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(12, 34)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 22)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Garson Kodu"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(118, 31)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox4.Size = New System.Drawing.Size(120, 24)
        Me.TextBox4.TabIndex = 1
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Location = New System.Drawing.Point(246, 28)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox6.TabIndex = 2
        Me.PictureBox6.TabStop = False
        '
        'Keypad1
        '
        Me.Keypad1.Location = New System.Drawing.Point(32, 70)
        Me.Keypad1.Name = "Keypad1"
        Me.Keypad1.Size = New System.Drawing.Size(236, 266)
        Me.Keypad1.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.flw_odalar)
        Me.TabPage1.Controls.Add(Me.flw_katlar)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Odalar"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'flw_katlar
        '
        Me.flw_katlar.BackColor = System.Drawing.Color.Gainsboro
        Me.flw_katlar.Dock = System.Windows.Forms.DockStyle.Top
        Me.flw_katlar.Name = "flw_katlar"
        Me.flw_katlar.Size = New System.Drawing.Size(1000, 60)
        Me.flw_katlar.TabIndex = 0
        '
        'flw_odalar
        '
        Me.flw_odalar.AutoScroll = True
        Me.flw_odalar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flw_odalar.Name = "flw_odalar"
        Me.flw_odalar.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.Splitter2)
        Me.TabPage2.Controls.Add(Me.DGV1)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Adisyon"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.OdaRezID)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.L_ANOSU)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.SMASA)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 64)
        Me.Panel1.TabIndex = 0
        '
        'SMASA
        '
        Me.SMASA.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Bold)
        Me.SMASA.Location = New System.Drawing.Point(6, 4)
        Me.SMASA.Name = "SMASA"
        Me.SMASA.Size = New System.Drawing.Size(280, 28)
        Me.SMASA.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(280, 22)
        Me.Label2.Text = ""
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(300, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(110, 22)
        Me.Label21.Text = "Adisyon No"
        '
        'L_ANOSU
        '
        Me.L_ANOSU.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.L_ANOSU.Location = New System.Drawing.Point(410, 8)
        Me.L_ANOSU.Name = "L_ANOSU"
        Me.L_ANOSU.Size = New System.Drawing.Size(100, 22)
        Me.L_ANOSU.Text = ""
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(300, 36)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 22)
        Me.Label17.Text = "Rezervasyon"
        '
        'OdaRezID
        '
        Me.OdaRezID.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.OdaRezID.Location = New System.Drawing.Point(410, 36)
        Me.OdaRezID.Name = "OdaRezID"
        Me.OdaRezID.Size = New System.Drawing.Size(100, 22)
        Me.OdaRezID.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(530, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 22)
        Me.Label7.Text = "Garson"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(610, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 22)
        Me.Label6.Text = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.L_ANOTU)
        Me.Panel2.Controls.Add(Me.LBL_Sube)
        Me.Panel2.Controls.Add(Me.But_Sube1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1000, 72)
        Me.Panel2.TabIndex = 1
        '
        'But_Sube1
        '
        Me.But_Sube1.Location = New System.Drawing.Point(2, 2)
        Me.But_Sube1.Name = "But_Sube1"
        Me.But_Sube1.Size = New System.Drawing.Size(674, 67)
        Me.But_Sube1.TabIndex = 0
        '
        'LBL_Sube
        '
        Me.LBL_Sube.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LBL_Sube.Location = New System.Drawing.Point(686, 10)
        Me.LBL_Sube.Name = "LBL_Sube"
        Me.LBL_Sube.Size = New System.Drawing.Size(300, 22)
        Me.LBL_Sube.Text = ""
        '
        'L_ANOTU
        '
        Me.L_ANOTU.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.L_ANOTU.Location = New System.Drawing.Point(686, 38)
        Me.L_ANOTU.Name = "L_ANOTU"
        Me.L_ANOTU.Size = New System.Drawing.Size(300, 26)
        Me.L_ANOTU.Text = ""
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV1.BackgroundColor = System.Drawing.Color.White
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowHeadersVisible = False
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.Size = New System.Drawing.Size(430, 400)
        Me.DGV1.TabIndex = 2
        '
        'Splitter2
        '
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(4, 400)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ButPan1)
        Me.GroupBox4.Controls.Add(Me.Panel3)
        Me.GroupBox4.Controls.Add(Me.ListBox4)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ürünler"
        '
        'ListBox4
        '
        Me.ListBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListBox4.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(150, 300)
        Me.ListBox4.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TB_Porsiyon)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Tb_Adet)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.PAN_ADI)
        Me.Panel3.Controls.Add(Me.PAN_KOD)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(400, 32)
        Me.Panel3.TabIndex = 1
        '
        'PAN_KOD
        '
        Me.PAN_KOD.Location = New System.Drawing.Point(4, 6)
        Me.PAN_KOD.Name = "PAN_KOD"
        Me.PAN_KOD.Size = New System.Drawing.Size(40, 20)
        Me.PAN_KOD.Text = ""
        '
        'PAN_ADI
        '
        Me.PAN_ADI.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PAN_ADI.Location = New System.Drawing.Point(46, 6)
        Me.PAN_ADI.Name = "PAN_ADI"
        Me.PAN_ADI.Size = New System.Drawing.Size(150, 20)
        Me.PAN_ADI.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(200, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 20)
        Me.Label10.Text = "Adet"
        '
        'Tb_Adet
        '
        Me.Tb_Adet.Location = New System.Drawing.Point(242, 4)
        Me.Tb_Adet.Name = "Tb_Adet"
        Me.Tb_Adet.Size = New System.Drawing.Size(44, 22)
        Me.Tb_Adet.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(292, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 20)
        Me.Label5.Text = "Porsiyon"
        '
        'TB_Porsiyon
        '
        Me.TB_Porsiyon.Location = New System.Drawing.Point(360, 4)
        Me.TB_Porsiyon.Name = "TB_Porsiyon"
        Me.TB_Porsiyon.Size = New System.Drawing.Size(44, 22)
        Me.TB_Porsiyon.TabIndex = 1
        '
        'ButPan1
        '
        Me.ButPan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButPan1.Name = "ButPan1"
        Me.ButPan1.TabIndex = 2
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.Tabpage)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(1012, 86)
        Me.TabControl2.TabIndex = 2
        Me.TabControl2.Visible = False
        '
        'Tabpage
        '
        Me.Tabpage.Controls.Add(Me.MaliAdisyon)
        Me.Tabpage.Controls.Add(Me.Label15)
        Me.Tabpage.Controls.Add(Me.Label14)
        Me.Tabpage.Controls.Add(Me.TextBox3)
        Me.Tabpage.Controls.Add(Me.Label13)
        Me.Tabpage.Controls.Add(Me.Button3)
        Me.Tabpage.Controls.Add(Me.Button5)
        Me.Tabpage.Controls.Add(Me.Button14)
        Me.Tabpage.Controls.Add(Me.Button6)
        Me.Tabpage.Controls.Add(Me.ComboBox1)
        Me.Tabpage.Name = "Tabpage"
        Me.Tabpage.TabIndex = 0
        Me.Tabpage.Text = "İşlemler"
        Me.Tabpage.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(6, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(110, 22)
        Me.ComboBox1.TabIndex = 0
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(124, 6)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(110, 44)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Odalar"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(240, 6)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(110, 44)
        Me.Button14.TabIndex = 2
        Me.Button14.Text = "Mutfağa Gönder"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(356, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(110, 44)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Adisyon Yazdır"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(472, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 44)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Odaya Aktar"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(592, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 20)
        Me.Label13.Text = "Kişi Sayısı"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(674, 16)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(40, 22)
        Me.TextBox3.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(724, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 20)
        Me.Label14.Text = "Toplam"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(784, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(130, 28)
        Me.Label15.Text = ""
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MaliAdisyon
        '
        Me.MaliAdisyon.Location = New System.Drawing.Point(920, 16)
        Me.MaliAdisyon.Name = "MaliAdisyon"
        Me.MaliAdisyon.Size = New System.Drawing.Size(80, 22)
        Me.MaliAdisyon.Text = "Mali"
        Me.MaliAdisyon.Visible = False
        '
        'Satis_Oda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 700)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TabControl2)
        Me.Name = "Satis_Oda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Oda Adisyon"
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.Tabpage.ResumeLayout(False)
        Me.Tabpage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
