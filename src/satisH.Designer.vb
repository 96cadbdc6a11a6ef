<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class satisH
    Inherits System.Windows.Forms.Form

    'Form, bileşen listesini temizlemek için dispose geçersiz kılınır.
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

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı'nı kullanarak değiştirilebilir.
    'Kod düzenleyici kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SMASA = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.L_ANOSU = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.T_BARKOD = New System.Windows.Forms.TextBox()
        Me.Tb_Adet = New System.Windows.Forms.TextBox()
        Me.Tb_Porsiyon = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.B_TutarKapat = New System.Windows.Forms.Button()
        Me.B_UrunKapat = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PanelPaket = New System.Windows.Forms.Panel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.XGrid1 = New eyaz.XGrid()
        Me.ButKlv1 = New ADISYON.ButKlv()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelPaket.SuspendLayout()
        Me.TabPage2.SuspendLayout()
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
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(218, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = ""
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
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(536, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Toplam"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(642, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "0"
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(748, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = ""
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(854, 6)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox3.TabIndex = 8
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(6, 33)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox2.TabIndex = 9
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(133, 33)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 10
        Me.TextBox3.Text = "1"
        '
        'T_BARKOD
        '
        Me.T_BARKOD.Location = New System.Drawing.Point(239, 33)
        Me.T_BARKOD.Name = "T_BARKOD"
        Me.T_BARKOD.Size = New System.Drawing.Size(100, 20)
        Me.T_BARKOD.TabIndex = 11
        '
        'Tb_Adet
        '
        Me.Tb_Adet.Location = New System.Drawing.Point(345, 33)
        Me.Tb_Adet.Name = "Tb_Adet"
        Me.Tb_Adet.Size = New System.Drawing.Size(100, 20)
        Me.Tb_Adet.TabIndex = 12
        Me.Tb_Adet.Text = "1"
        '
        'Tb_Porsiyon
        '
        Me.Tb_Porsiyon.Location = New System.Drawing.Point(451, 33)
        Me.Tb_Porsiyon.Name = "Tb_Porsiyon"
        Me.Tb_Porsiyon.Size = New System.Drawing.Size(100, 20)
        Me.Tb_Porsiyon.TabIndex = 13
        Me.Tb_Porsiyon.Text = "1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(557, 33)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 30)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Ekle"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(653, 33)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(110, 30)
        Me.SimpleButton1.TabIndex = 21
        Me.SimpleButton1.Text = "Yeni Satış"
        '
        'B_TutarKapat
        '
        Me.B_TutarKapat.Location = New System.Drawing.Point(769, 33)
        Me.B_TutarKapat.Name = "B_TutarKapat"
        Me.B_TutarKapat.Size = New System.Drawing.Size(110, 30)
        Me.B_TutarKapat.TabIndex = 22
        Me.B_TutarKapat.Text = "Tutarı Kapat"
        '
        'B_UrunKapat
        '
        Me.B_UrunKapat.Location = New System.Drawing.Point(885, 33)
        Me.B_UrunKapat.Name = "B_UrunKapat"
        Me.B_UrunKapat.Size = New System.Drawing.Size(110, 30)
        Me.B_UrunKapat.TabIndex = 23
        Me.B_UrunKapat.Text = "Ürünleri Kapat"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(6, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1000, 620)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PanelPaket)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.TabIndex = 16
        Me.TabPage1.Text = "Paketler"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PanelPaket
        '
        Me.PanelPaket.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPaket.AutoScroll = True
        Me.PanelPaket.Name = "PanelPaket"
        Me.PanelPaket.Size = New System.Drawing.Size(200, 100)
        Me.PanelPaket.TabIndex = 17
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XGrid1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.TabIndex = 18
        Me.TabPage2.Text = "Adisyon"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'XGrid1
        '
        Me.XGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XGrid1.Name = "XGrid1"
        Me.XGrid1.Size = New System.Drawing.Size(600, 320)
        Me.XGrid1.TabIndex = 19
        '
        'ButKlv1
        '
        Me.ButKlv1.BackColor = System.Drawing.Color.Transparent
        Me.ButKlv1.Location = New System.Drawing.Point(692, 70)
        Me.ButKlv1.Name = "ButKlv1"
        Me.ButKlv1.Size = New System.Drawing.Size(316, 316)
        Me.ButKlv1.TabIndex = 20
        Me.ButKlv1.Visible = False
        '
        'satisH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 700)
        Me.Controls.Add(Me.ButKlv1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.B_TutarKapat)
        Me.Controls.Add(Me.B_UrunKapat)
        Me.Controls.Add(Me.Tb_Porsiyon)
        Me.Controls.Add(Me.Tb_Adet)
        Me.Controls.Add(Me.T_BARKOD)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.L_ANOSU)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SMASA)
        Me.Controls.Add(Me.Label1)
        Me.Name = "satisH"
        Me.Text = "Adisyon"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelPaket.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B_TutarKapat As System.Windows.Forms.Button
    Friend WithEvents B_UrunKapat As System.Windows.Forms.Button
End Class
