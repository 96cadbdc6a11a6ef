Partial Class tahsilat
    Inherits System.Windows.Forms.Form

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı'nı kullanarak değiştirilebilir.
    'Kod düzenleyici kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New GroupBox()
        Me.DGV1 = New DataGridView()
        Me.Label19 = New Label()
        Me.Label18 = New Label()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox3 = New GroupBox()
        Me.ComboBox9 = New ComboBox()
        Me.Label3 = New Label()
        Me.Label47 = New Label()
        Me.Label46 = New Label()
        Me.Button4 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label5 = New Label()
        Me.PictureBox3 = New PictureBox()
        Me.Button6 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button5 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button8 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button7 = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureBox2 = New PictureBox()
        Me.PictureBox1 = New PictureBox()
        Me.TextBox1 = New TextBox()
        Me.Label11 = New Label()
        Me.ComboBox2 = New ComboBox()
        Me.ComboBox1 = New ComboBox()
        Me.ComboBox3 = New ComboBox()
        Me.Label10 = New Label()
        Me.Label9 = New Label()
        Me.Label8 = New Label()
        Me.Label7 = New Label()
        Me.Button3 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label15 = New Label()
        Me.TextBox25 = New TextBox()
        Me.Label48 = New Label()
        Me.TextBox23 = New TextBox()
        Me.Button13 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckBox1 = New CheckBox()
        Me.GroupBox2 = New GroupBox()
        Me.DGV2 = New DataGridView()
        Me.Label2 = New Label()
        Me.Label1 = New Label()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button9 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button10 = New DevExpress.XtraEditors.SimpleButton()
        Me.RadioButton1 = New RadioButton()
        Me.RadioButton2 = New RadioButton()
        Me.TNsayi1 = New eyaz.TNsayi()
        Me.TNsayi2 = New eyaz.TNsayi()
        Me.PictureBox4 = New PictureBox()
        Me.GroupBox4 = New GroupBox()
        Me.Label12 = New Label()
        Me.ComboBox15 = New ComboBox()
        Me.ComboBox15_1 = New ComboBox()
        Me.Label69 = New Label()
        Me.ComboBox16 = New ComboBox()
        Me.ComboBox16_1 = New ComboBox()
        Me.Label70 = New Label()
        Me.TextBox27 = New TextBox()
        Me.Button11 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox5 = New GroupBox()
        Me.Label57 = New Label()
        Me.Label58 = New Label()
        Me.Label59 = New Label()
        Me.Label60 = New Label()
        Me.Label61 = New Label()
        Me.Label62 = New Label()
        Me.Label63 = New Label()
        Me.Label64 = New Label()
        Me.Button12 = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.L_ANOSU = New Label()
        Me.Splitter1 = New Splitter()
        Me.Splitter2 = New Splitter()
        Me.Btn_Klavye1 = New Btn_Klavye()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.DGV1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 300)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Adisyon"
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.Location = New System.Drawing.Point(6, 20)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.Size = New System.Drawing.Size(540, 200)
        Me.DGV1.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 226)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 20)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(112, 226)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 20)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "0"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(218, 226)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 30)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Seç"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Controls.Add(Me.Button13)
        Me.GroupBox3.Controls.Add(Me.TextBox23)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.TextBox25)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.ComboBox3)
        Me.GroupBox3.Controls.Add(Me.ComboBox1)
        Me.GroupBox3.Controls.Add(Me.ComboBox2)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Controls.Add(Me.PictureBox2)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.ComboBox9)
        Me.GroupBox3.Location = New System.Drawing.Point(572, 138)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(560, 300)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.Text = "Ödeme"
        '
        'ComboBox9
        '
        Me.ComboBox9.Location = New System.Drawing.Point(6, 20)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox9.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(133, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = ""
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(239, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(100, 20)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = ""
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(345, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(100, 20)
        Me.Label46.TabIndex = 9
        Me.Label46.Text = ""
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(451, 20)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 30)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "Kapat (Ödendi)"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = ""
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(112, 56)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox3.TabIndex = 12
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(158, 56)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 30)
        Me.Button6.TabIndex = 13
        Me.Button6.Text = "Çıkış"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(254, 56)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 30)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "Açık Hesaba Kapat"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(350, 56)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(90, 30)
        Me.Button8.TabIndex = 15
        Me.Button8.Text = "Hiçbiri"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(446, 56)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(90, 30)
        Me.Button7.TabIndex = 16
        Me.Button7.Text = "Tümü"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(6, 102)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox2.TabIndex = 17
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(52, 102)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.TabIndex = 18
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(98, 102)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(204, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = ""
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(310, 102)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox2.TabIndex = 21
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(6, 148)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 22
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(133, 148)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox3.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(260, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(366, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 175)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(112, 175)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = ""
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(218, 175)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 30)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "İskonto Uygula"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(314, 175)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 20)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = ""
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(420, 175)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(100, 20)
        Me.TextBox25.TabIndex = 30
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(6, 211)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(100, 20)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = ""
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(112, 211)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(100, 20)
        Me.TextBox23.TabIndex = 32
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(218, 211)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(90, 30)
        Me.Button13.TabIndex = 33
        Me.Button13.Text = "Puan"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(314, 211)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox1.TabIndex = 34
        Me.CheckBox1.Text = "Adisyon Yazdır"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.TNsayi2)
        Me.GroupBox2.Controls.Add(Me.TNsayi1)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.Button10)
        Me.GroupBox2.Controls.Add(Me.Button9)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.DGV2)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 312)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(560, 300)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.Text = "Kapatılacaklar"
        '
        'DGV2
        '
        Me.DGV2.AllowUserToAddRows = False
        Me.DGV2.AllowUserToDeleteRows = False
        Me.DGV2.Location = New System.Drawing.Point(6, 20)
        Me.DGV2.Name = "DGV2"
        Me.DGV2.Size = New System.Drawing.Size(540, 170)
        Me.DGV2.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(112, 196)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = ""
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(218, 196)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 30)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "Geri Al"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(314, 196)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(90, 30)
        Me.Button9.TabIndex = 40
        Me.Button9.Text = "Hiçbiri"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(410, 196)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(90, 30)
        Me.Button10.TabIndex = 41
        Me.Button10.Text = "Tümü"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(6, 232)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton1.TabIndex = 42
        Me.RadioButton1.Text = "% İskonto"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(112, 232)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton2.TabIndex = 43
        Me.RadioButton2.Text = "Tutar İskonto"
        '
        'TNsayi1
        '
        Me.TNsayi1.Location = New System.Drawing.Point(218, 232)
        Me.TNsayi1.Name = "TNsayi1"
        Me.TNsayi1.Size = New System.Drawing.Size(100, 22)
        Me.TNsayi1.TabIndex = 44
        '
        'TNsayi2
        '
        Me.TNsayi2.Location = New System.Drawing.Point(324, 232)
        Me.TNsayi2.Name = "TNsayi2"
        Me.TNsayi2.Size = New System.Drawing.Size(100, 22)
        Me.TNsayi2.TabIndex = 45
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(430, 232)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox4.TabIndex = 46
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button11)
        Me.GroupBox4.Controls.Add(Me.TextBox27)
        Me.GroupBox4.Controls.Add(Me.Label70)
        Me.GroupBox4.Controls.Add(Me.ComboBox16_1)
        Me.GroupBox4.Controls.Add(Me.ComboBox16)
        Me.GroupBox4.Controls.Add(Me.Label69)
        Me.GroupBox4.Controls.Add(Me.ComboBox15_1)
        Me.GroupBox4.Controls.Add(Me.ComboBox15)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(572, 444)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(450, 149)
        Me.GroupBox4.TabIndex = 47
        Me.GroupBox4.Text = ""
        Me.GroupBox4.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 20)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = ""
        '
        'ComboBox15
        '
        Me.ComboBox15.Location = New System.Drawing.Point(112, 20)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox15.TabIndex = 49
        '
        'ComboBox15_1
        '
        Me.ComboBox15_1.Location = New System.Drawing.Point(239, 20)
        Me.ComboBox15_1.Name = "ComboBox15_1"
        Me.ComboBox15_1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox15_1.TabIndex = 50
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(6, 47)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(100, 20)
        Me.Label69.TabIndex = 51
        Me.Label69.Text = ""
        '
        'ComboBox16
        '
        Me.ComboBox16.Location = New System.Drawing.Point(112, 47)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox16.TabIndex = 52
        '
        'ComboBox16_1
        '
        Me.ComboBox16_1.Location = New System.Drawing.Point(239, 47)
        Me.ComboBox16_1.Name = "ComboBox16_1"
        Me.ComboBox16_1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox16_1.TabIndex = 53
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(6, 74)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(100, 20)
        Me.Label70.TabIndex = 54
        Me.Label70.Text = ""
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(112, 74)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(100, 20)
        Me.TextBox27.TabIndex = 55
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(218, 74)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(90, 30)
        Me.Button11.TabIndex = 56
        Me.Button11.Text = "Tamam"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button12)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.Label62)
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.Label57)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 618)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(274, 132)
        Me.GroupBox5.TabIndex = 57
        Me.GroupBox5.Text = ""
        Me.GroupBox5.Visible = False
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(6, 20)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(100, 20)
        Me.Label57.TabIndex = 58
        Me.Label57.Text = ""
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(112, 20)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(100, 20)
        Me.Label58.TabIndex = 59
        Me.Label58.Text = ""
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(6, 46)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(100, 20)
        Me.Label59.TabIndex = 60
        Me.Label59.Text = ""
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(112, 46)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(100, 20)
        Me.Label60.TabIndex = 61
        Me.Label60.Text = ""
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(6, 72)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(100, 20)
        Me.Label61.TabIndex = 62
        Me.Label61.Text = ""
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(112, 72)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(100, 20)
        Me.Label62.TabIndex = 63
        Me.Label62.Text = ""
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(6, 98)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(100, 20)
        Me.Label63.TabIndex = 64
        Me.Label63.Text = ""
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(112, 98)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(100, 20)
        Me.Label64.TabIndex = 65
        Me.Label64.Text = ""
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(6, 124)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(90, 30)
        Me.Button12.TabIndex = 66
        Me.Button12.Text = "Kapat"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(286, 618)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 40)
        Me.Panel1.TabIndex = 67
        '
        'L_ANOSU
        '
        Me.L_ANOSU.Location = New System.Drawing.Point(492, 618)
        Me.L_ANOSU.Name = "L_ANOSU"
        Me.L_ANOSU.Size = New System.Drawing.Size(100, 20)
        Me.L_ANOSU.TabIndex = 68
        Me.L_ANOSU.Text = "0"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 100)
        Me.Splitter1.TabIndex = 69
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 100)
        Me.Splitter2.TabIndex = 70
        '
        'Btn_Klavye1
        '
        Me.Btn_Klavye1.BackColor = System.Drawing.Color.White
        Me.Btn_Klavye1.Location = New System.Drawing.Point(6, 420)
        Me.Btn_Klavye1.Name = "Btn_Klavye1"
        Me.Btn_Klavye1.Size = New System.Drawing.Size(966, 279)
        Me.Btn_Klavye1.TabIndex = 71
        Me.Btn_Klavye1.Visible = False
        '
        'tahsilat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 700)
        Me.Controls.Add(Me.Btn_Klavye1)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.L_ANOSU)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "tahsilat"
        Me.Text = "Tahsilat"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
