<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YemekSepetiSiparisYonetimi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YemekSepetiSiparisYonetimi))
        Me.lblSonGuncelleme = New System.Windows.Forms.Label()
        Me.linkSiparisListesiYenile = New DevExpress.XtraEditors.LabelControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.titleSiparisListesi = New DevExpress.XtraEditors.LabelControl()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.gridSiparisler = New eyaz.XGrid()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSonGuncelleme
        '
        Me.lblSonGuncelleme.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSonGuncelleme.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSonGuncelleme.ForeColor = System.Drawing.Color.DimGray
        Me.lblSonGuncelleme.Location = New System.Drawing.Point(0, 396)
        Me.lblSonGuncelleme.Name = "lblSonGuncelleme"
        Me.lblSonGuncelleme.Size = New System.Drawing.Size(772, 16)
        Me.lblSonGuncelleme.TabIndex = 6
        Me.lblSonGuncelleme.Text = "Son güncelleme 17.05.2016 14:59 "
        Me.lblSonGuncelleme.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'linkSiparisListesiYenile
        '
        Me.linkSiparisListesiYenile.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.linkSiparisListesiYenile.Appearance.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.linkSiparisListesiYenile.Appearance.Image = CType(resources.GetObject("linkSiparisListesiYenile.Appearance.Image"), System.Drawing.Image)
        Me.linkSiparisListesiYenile.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkSiparisListesiYenile.Appearance.Options.UseFont = True
        Me.linkSiparisListesiYenile.Appearance.Options.UseForeColor = True
        Me.linkSiparisListesiYenile.Appearance.Options.UseImage = True
        Me.linkSiparisListesiYenile.Appearance.Options.UseImageAlign = True
        Me.linkSiparisListesiYenile.Appearance.Options.UseTextOptions = True
        Me.linkSiparisListesiYenile.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.linkSiparisListesiYenile.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.linkSiparisListesiYenile.Dock = System.Windows.Forms.DockStyle.Right
        Me.linkSiparisListesiYenile.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.linkSiparisListesiYenile.Location = New System.Drawing.Point(483, 0)
        Me.linkSiparisListesiYenile.Name = "linkSiparisListesiYenile"
        Me.linkSiparisListesiYenile.Size = New System.Drawing.Size(289, 23)
        Me.linkSiparisListesiYenile.TabIndex = 9
        Me.linkSiparisListesiYenile.Text = "Sipariş listesini yenile"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.titleSiparisListesi)
        Me.Panel1.Controls.Add(Me.linkSiparisListesiYenile)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(772, 23)
        Me.Panel1.TabIndex = 10
        '
        'titleSiparisListesi
        '
        Me.titleSiparisListesi.Appearance.Font = New System.Drawing.Font("Calibri", 14.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.titleSiparisListesi.Appearance.ForeColor = System.Drawing.Color.Crimson
        Me.titleSiparisListesi.Appearance.Options.UseFont = True
        Me.titleSiparisListesi.Appearance.Options.UseForeColor = True
        Me.titleSiparisListesi.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.titleSiparisListesi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.titleSiparisListesi.Location = New System.Drawing.Point(0, 0)
        Me.titleSiparisListesi.Name = "titleSiparisListesi"
        Me.titleSiparisListesi.Size = New System.Drawing.Size(483, 23)
        Me.titleSiparisListesi.TabIndex = 10
        Me.titleSiparisListesi.Text = " Yemeksepeti Sipariş Listesi"
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(13, 398)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox1.TabIndex = 12
        Me.CheckBox1.Text = "Otomatik Yazdır"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'gridSiparisler
        '
        Me.gridSiparisler.BackColor = System.Drawing.Color.White
        Me.gridSiparisler.DataSource = Nothing
        Me.gridSiparisler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridSiparisler.Location = New System.Drawing.Point(0, 23)
        Me.gridSiparisler.Name = "gridSiparisler"
        Me.gridSiparisler.RowCount = 0
        Me.gridSiparisler.Size = New System.Drawing.Size(772, 373)
        Me.gridSiparisler.TabIndex = 11
        Me.gridSiparisler.X_RowCount = 0
        Me.gridSiparisler.X_Secili_Satir = 0
        Me.gridSiparisler.X_Secili_Sutun = ""
        '
        'YemekSepetiSiparisYonetimi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(772, 412)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.gridSiparisler)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblSonGuncelleme)
        Me.Name = "YemekSepetiSiparisYonetimi"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Yemek Sepeti - Sipariş Yönetimi"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSonGuncelleme As System.Windows.Forms.Label
    Friend WithEvents linkSiparisListesiYenile As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents titleSiparisListesi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gridSiparisler As eyaz.XGrid
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
