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
        Me.Keypad1 = New keypad()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.flw_katlar = New System.Windows.Forms.FlowLayoutPanel()
        Me.flw_odalar = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.DGV2 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.PAN_KOD = New System.Windows.Forms.Label()
        Me.PAN_ADI = New System.Windows.Forms.Label()
        Me.ButPan1 = New ButPan()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.ListBox8 = New System.Windows.Forms.ListBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Tabpage = New System.Windows.Forms.TabPage()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.MaliAdisyon = New System.Windows.Forms.CheckBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Tb_Adet = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TB_Porsiyon = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.SMASA = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.OdaRezID = New System.Windows.Forms.Label()
        Me.But_Sube1 = New But_Sube()
        Me.LBL_Sube = New System.Windows.Forms.Label()
        Me.L_ANOTU = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.L_ANOSU = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.flw_katlar.SuspendLayout()
        Me.flw_odalar.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.Tabpage.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Keypad1)
        Me.GroupBox1.Controls.Add(Me.PictureBox6)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Location = New System.Drawing.Point(300, 150)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 340)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Kullanıcı Girişi"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(6, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 20)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Kullanıcı Kodu"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(112, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox4.TabIndex = 2
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(218, 20)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox6.TabIndex = 3
        '
        'Keypad1
        '
        Me.Keypad1.Location = New System.Drawing.Point(6, 66)
        Me.Keypad1.Name = "Keypad1"
        Me.Keypad1.Size = New System.Drawing.Size(236, 266)
        Me.Keypad1.TabIndex = 4
        Me.Keypad1.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1000, 600)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.flw_odalar)
        Me.TabPage1.Controls.Add(Me.flw_katlar)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.TabIndex = 6
        Me.TabPage1.Text = "Odalar"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'flw_katlar
        '
        Me.flw_katlar.Dock = System.Windows.Forms.DockStyle.Top
        Me.flw_katlar.Name = "flw_katlar"
        Me.flw_katlar.Size = New System.Drawing.Size(980, 60)
        Me.flw_katlar.TabIndex = 7
        '
        'flw_odalar
        '
        Me.flw_odalar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flw_odalar.Name = "flw_odalar"
        Me.flw_odalar.Size = New System.Drawing.Size(600, 300)
        Me.flw_odalar.TabIndex = 8
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.L_ANOSU)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.L_ANOTU)
        Me.TabPage2.Controls.Add(Me.LBL_Sube)
        Me.TabPage2.Controls.Add(Me.But_Sube1)
        Me.TabPage2.Controls.Add(Me.OdaRezID)
        Me.TabPage2.Controls.Add(Me.Splitter2)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.PictureBox3)
        Me.TabPage2.Controls.Add(Me.SMASA)
        Me.TabPage2.Controls.Add(Me.CheckBox4)
        Me.TabPage2.Controls.Add(Me.ComboBox2)
        Me.TabPage2.Controls.Add(Me.SimpleButton1)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.CheckBox2)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.TB_Porsiyon)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Tb_Adet)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.DGV2)
        Me.TabPage2.Controls.Add(Me.DGV1)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Panel7)
        Me.TabPage2.Controls.Add(Me.Panel6)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.TabIndex = 9
        Me.TabPage2.Text = "Adisyon"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 100)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(212, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 100)
        Me.Panel2.TabIndex = 11
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(418, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 100)
        Me.Panel3.TabIndex = 12
        '
        'Panel4
        '
        Me.Panel4.Location = New System.Drawing.Point(624, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 100)
        Me.Panel4.TabIndex = 13
        '
        'Panel5
        '
        Me.Panel5.Location = New System.Drawing.Point(6, 112)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(200, 100)
        Me.Panel5.TabIndex = 14
        '
        'Panel6
        '
        Me.Panel6.Location = New System.Drawing.Point(212, 112)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(200, 100)
        Me.Panel6.TabIndex = 15
        '
        'Panel7
        '
        Me.Panel7.Location = New System.Drawing.Point(418, 112)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(200, 100)
        Me.Panel7.TabIndex = 16
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(6, 218)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(430, 260)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(442, 218)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(430, 260)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.Text = ""
        '
        'DGV1
        '
        Me.DGV1.Location = New System.Drawing.Point(6, 484)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.Size = New System.Drawing.Size(420, 200)
        Me.DGV1.TabIndex = 19
        '
        'DGV2
        '
        Me.DGV2.Location = New System.Drawing.Point(432, 484)
        Me.DGV2.Name = "DGV2"
        Me.DGV2.Size = New System.Drawing.Size(420, 200)
        Me.DGV2.TabIndex = 20
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ButPan1)
        Me.TabPage3.Controls.Add(Me.PAN_ADI)
        Me.TabPage3.Controls.Add(Me.PAN_KOD)
        Me.TabPage3.Controls.Add(Me.ListBox4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.TabIndex = 21
        Me.TabPage3.Text = "Paneller"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ListBox4
        '
        Me.ListBox4.Location = New System.Drawing.Point(6, 6)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(150, 120)
        Me.ListBox4.TabIndex = 22
        '
        'PAN_KOD
        '
        Me.PAN_KOD.Location = New System.Drawing.Point(162, 6)
        Me.PAN_KOD.Name = "PAN_KOD"
        Me.PAN_KOD.Size = New System.Drawing.Size(100, 20)
        Me.PAN_KOD.TabIndex = 23
        Me.PAN_KOD.Text = ""
        '
        'PAN_ADI
        '
        Me.PAN_ADI.Location = New System.Drawing.Point(268, 6)
        Me.PAN_ADI.Name = "PAN_ADI"
        Me.PAN_ADI.Size = New System.Drawing.Size(100, 20)
        Me.PAN_ADI.TabIndex = 24
        Me.PAN_ADI.Text = ""
        '
        'ButPan1
        '
        Me.ButPan1.Location = New System.Drawing.Point(374, 6)
        Me.ButPan1.Name = "ButPan1"
        Me.ButPan1.Size = New System.Drawing.Size(420, 300)
        Me.ButPan1.TabIndex = 25
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ListBox3)
        Me.TabPage4.Controls.Add(Me.ListBox2)
        Me.TabPage4.Controls.Add(Me.ListBox1)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.TabIndex = 26
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(6, 6)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(150, 120)
        Me.ListBox1.TabIndex = 27
        '
        'ListBox2
        '
        Me.ListBox2.Location = New System.Drawing.Point(162, 6)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(150, 120)
        Me.ListBox2.TabIndex = 28
        '
        'ListBox3
        '
        Me.ListBox3.Location = New System.Drawing.Point(318, 6)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(150, 120)
        Me.ListBox3.TabIndex = 29
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Button13)
        Me.TabPage5.Controls.Add(Me.ListBox5)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.TabIndex = 30
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'ListBox5
        '
        Me.ListBox5.Location = New System.Drawing.Point(6, 6)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(150, 120)
        Me.ListBox5.TabIndex = 31
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(162, 6)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(90, 30)
        Me.Button13.TabIndex = 32
        Me.Button13.Text = "Button13"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.ListBox8)
        Me.TabPage6.Controls.Add(Me.ListBox6)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.TabIndex = 33
        Me.TabPage6.Text = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'ListBox6
        '
        Me.ListBox6.Location = New System.Drawing.Point(6, 6)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(150, 120)
        Me.ListBox6.TabIndex = 34
        '
        'ListBox8
        '
        Me.ListBox8.Location = New System.Drawing.Point(162, 6)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(150, 120)
        Me.ListBox8.TabIndex = 35
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.TextBox2)
        Me.TabPage8.Controls.Add(Me.ListBox7)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.TabIndex = 36
        Me.TabPage8.Text = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'ListBox7
        '
        Me.ListBox7.Location = New System.Drawing.Point(6, 6)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(150, 120)
        Me.ListBox7.TabIndex = 37
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(162, 6)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 38
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.Tabpage)
        Me.TabControl2.Location = New System.Drawing.Point(6, 612)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(1000, 130)
        Me.TabControl2.TabIndex = 39
        Me.TabControl2.Visible = False
        '
        'Tabpage
        '
        Me.Tabpage.Controls.Add(Me.MaliAdisyon)
        Me.Tabpage.Controls.Add(Me.Label15)
        Me.Tabpage.Controls.Add(Me.Label14)
        Me.Tabpage.Controls.Add(Me.TextBox3)
        Me.Tabpage.Controls.Add(Me.Label13)
        Me.Tabpage.Controls.Add(Me.Button6)
        Me.Tabpage.Controls.Add(Me.Button14)
        Me.Tabpage.Controls.Add(Me.Button5)
        Me.Tabpage.Controls.Add(Me.Button4)
        Me.Tabpage.Controls.Add(Me.Button3)
        Me.Tabpage.Controls.Add(Me.ComboBox1)
        Me.Tabpage.Name = "Tabpage"
        Me.Tabpage.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabpage.TabIndex = 40
        Me.Tabpage.Text = "İşlemler"
        Me.Tabpage.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(6, 6)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 41
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(133, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 30)
        Me.Button3.TabIndex = 42
        Me.Button3.Text = "Button3"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(229, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 30)
        Me.Button4.TabIndex = 43
        Me.Button4.Text = "Button4"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(325, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 30)
        Me.Button5.TabIndex = 44
        Me.Button5.Text = "Button5"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(421, 6)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(90, 30)
        Me.Button14.TabIndex = 45
        Me.Button14.Text = "Button14"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(517, 6)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 30)
        Me.Button6.TabIndex = 46
        Me.Button6.Text = "Button6"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(613, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 20)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = ""
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(719, 6)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 48
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(825, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 20)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 20)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = ""
        '
        'MaliAdisyon
        '
        Me.MaliAdisyon.Location = New System.Drawing.Point(112, 42)
        Me.MaliAdisyon.Name = "MaliAdisyon"
        Me.MaliAdisyon.Size = New System.Drawing.Size(100, 20)
        Me.MaliAdisyon.TabIndex = 51
        Me.MaliAdisyon.Text = "MaliAdisyon"
        '
        'Timer2
        '
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(858, 484)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(90, 30)
        Me.Button7.TabIndex = 52
        Me.Button7.Text = "Button7"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 690)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(112, 690)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = ""
        '
        'Tb_Adet
        '
        Me.Tb_Adet.Location = New System.Drawing.Point(218, 690)
        Me.Tb_Adet.Name = "Tb_Adet"
        Me.Tb_Adet.Size = New System.Drawing.Size(100, 20)
        Me.Tb_Adet.TabIndex = 55
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(324, 690)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.TabIndex = 56
        Me.Label10.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(430, 690)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.TabIndex = 57
        Me.Label11.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(536, 690)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = ""
        '
        'TB_Porsiyon
        '
        Me.TB_Porsiyon.Location = New System.Drawing.Point(642, 690)
        Me.TB_Porsiyon.Name = "TB_Porsiyon"
        Me.TB_Porsiyon.Size = New System.Drawing.Size(100, 20)
        Me.TB_Porsiyon.TabIndex = 59
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(748, 690)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(854, 690)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 20)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = ""
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(6, 716)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox2.TabIndex = 62
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(52, 716)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.TabIndex = 63
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(98, 716)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 30)
        Me.Button1.TabIndex = 64
        Me.Button1.Text = "Button1"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(194, 716)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.TabIndex = 65
        Me.Label9.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(300, 716)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = ""
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(406, 716)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox2.TabIndex = 67
        Me.CheckBox2.Text = "CheckBox2"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(512, 716)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox1.TabIndex = 68
        Me.CheckBox1.Text = "CheckBox1"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(618, 716)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(90, 30)
        Me.SimpleButton1.TabIndex = 69
        Me.SimpleButton1.Text = "SimpleButton1"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(714, 716)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox2.TabIndex = 70
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(841, 716)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox4.TabIndex = 71
        Me.CheckBox4.Text = "CheckBox4"
        '
        'SMASA
        '
        Me.SMASA.Location = New System.Drawing.Point(6, 762)
        Me.SMASA.Name = "SMASA"
        Me.SMASA.Size = New System.Drawing.Size(100, 20)
        Me.SMASA.TabIndex = 72
        Me.SMASA.Text = ""
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(112, 762)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox3.TabIndex = 73
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(158, 762)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = ""
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(264, 762)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 100)
        Me.Splitter2.TabIndex = 75
        '
        'OdaRezID
        '
        Me.OdaRezID.Location = New System.Drawing.Point(273, 762)
        Me.OdaRezID.Name = "OdaRezID"
        Me.OdaRezID.Size = New System.Drawing.Size(100, 20)
        Me.OdaRezID.TabIndex = 76
        Me.OdaRezID.Text = ""
        '
        'But_Sube1
        '
        Me.But_Sube1.Location = New System.Drawing.Point(6, 868)
        Me.But_Sube1.Name = "But_Sube1"
        Me.But_Sube1.Size = New System.Drawing.Size(674, 67)
        Me.But_Sube1.TabIndex = 77
        '
        'LBL_Sube
        '
        Me.LBL_Sube.Location = New System.Drawing.Point(686, 868)
        Me.LBL_Sube.Name = "LBL_Sube"
        Me.LBL_Sube.Size = New System.Drawing.Size(100, 20)
        Me.LBL_Sube.TabIndex = 78
        Me.LBL_Sube.Text = ""
        '
        'L_ANOTU
        '
        Me.L_ANOTU.Location = New System.Drawing.Point(792, 868)
        Me.L_ANOTU.Name = "L_ANOTU"
        Me.L_ANOTU.Size = New System.Drawing.Size(100, 20)
        Me.L_ANOTU.TabIndex = 79
        Me.L_ANOTU.Text = ""
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 941)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 20)
        Me.Label21.TabIndex = 80
        Me.Label21.Text = ""
        '
        'L_ANOSU
        '
        Me.L_ANOSU.Location = New System.Drawing.Point(112, 941)
        Me.L_ANOSU.Name = "L_ANOSU"
        Me.L_ANOSU.Size = New System.Drawing.Size(100, 20)
        Me.L_ANOSU.TabIndex = 81
        Me.L_ANOSU.Text = ""
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(218, 941)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 20)
        Me.Label17.TabIndex = 82
        Me.Label17.Text = ""
        '
        'Satis_Oda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 750)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Satis_Oda"
        Me.Text = "Oda Adisyon"
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.flw_katlar.ResumeLayout(False)
        Me.flw_odalar.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.Tabpage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
