Imports eyaz.eyazdll4

''' <summary>
''' Analysis of the selected transfer slips. DEPISTEK_ONAY puts the filters in the labels (date
''' type, date range, depots out/in with their ids in Tag, slip numbers, branch, status) and then
''' calls Veri_Yukle, which lists per stock what the approved requests matching those filters
''' asked for, what was sent (a_kapamik) and what remains.
''' </summary>
Public Class DEPISTEK_ANALIZ
    Inherits System.Windows.Forms.Form

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form, bileşen listesini temizler.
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

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(272, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 20)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(532, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(250, 20)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(272, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(250, 20)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(532, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(250, 20)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(250, 20)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(272, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(250, 20)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = ""
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(532, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(250, 20)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = ""
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.Location = New System.Drawing.Point(12, 94)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.Size = New System.Drawing.Size(776, 494)
        Me.DGV1.TabIndex = 9
        '
        'DEPISTEK_ANALIZ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Name = "DEPISTEK_ANALIZ"
        Me.Text = "Depo İstek Analizi"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Totals per stock over the user-approved requests in the date range (Label1 names the date:
    ''' record or shipment date), filtered as the labels say: entry and exit depot ids in
    ''' Label7.Tag / Label8.Tag and branch id in Label14.Tag (0 = all), request and document
    ''' numbers in Label9 / Label10, manager approval in Label16.
    ''' </summary>
    Public Sub Veri_Yukle()
        Dim SQL As String
        ' Empty or non-numeric Tags give 0, which Veri_Yukle treats as "no filter"; the dates are
        ' turned from the labels' text by TTAR.TR2UK before CDate.
        Dim PRM As New Dictionary(Of String, Object) From {{"@bas", CDate(TTAR.TR2UK(Label4.Text))}, {"@bit", CDate(TTAR.TR2UK(Label5.Text))},
            {"@gdepo", CLng(Val(Label7.Tag))}, {"@cdepo", CLng(Val(Label8.Tag))}, {"@kod", Label9.Text}, {"@bno", Label10.Text}, {"@sube", CLng(Val(Label14.Tag))}}
        ' COUNT(DISTINCT MAS.a_id) counts the requests that hold the stock, not its lines; a stock
        ' on three lines of two requests shows 2.
        SQL = "SELECT STK.a_kod AS ""Stok Kodu"", STK.a_adi AS ""Stok Adı"", STK.a_birim AS ""Birim"", COUNT(DISTINCT MAS.a_id) AS ""İstek"","
        ' Kalan is the per-line difference summed: asked 10 and sent 6 on one line, asked 5 and
        ' sent 5 on another, gives 4.
        SQL &= " SUM(DET.a_miktar) AS ""İstenen"", SUM(DET.a_kapamik) AS ""Gönderilen"", SUM(DET.a_miktar - DET.a_kapamik) AS ""Kalan"", SUM(DET.a_tutar) AS ""Tutar"""
        SQL &= " FROM " & KUL.tper & "depistmas AS MAS INNER JOIN " & KUL.tper & "depistdet AS DET ON MAS.a_id = DET.a_id"
        SQL &= " INNER JOIN " & KUL.tfrm & "stok AS STK ON DET.a_stok_id = STK.a_id"
        ' Only requests with user approval are counted, whatever the other filters are.
        SQL &= " WHERE MAS.a_kulonay = 1"
        ' Label1 is compared with the translated "Kayıt Tarihi"; any other text filters on the
        ' shipment date a_starih.
        SQL &= If(Label1.Text = Sozlukde_Bul("Kayıt Tarihi", L_LISAN), " AND MAS.a_tarih", " AND MAS.a_starih") & " BETWEEN @bas AND @bit"
        ' A zero depot id adds no condition, though @gdepo and @cdepo are still passed as
        ' parameters.
        If PRM("@gdepo") <> 0 Then SQL &= " AND MAS.a_gdepo_id = @gdepo"
        If PRM("@cdepo") <> 0 Then SQL &= " AND MAS.a_cdepo_id = @cdepo"
        ' Blank or space-only numbers add no condition; otherwise the match is exact.
        If Trim(Label9.Text) <> "" Then SQL &= " AND MAS.a_kod = @kod"
        If Trim(Label10.Text) <> "" Then SQL &= " AND MAS.a_bno = @bno"
        If PRM("@sube") <> 0 Then SQL &= " AND MAS.a_sube_id = @sube"
        ' A Label16 text that is neither XL_ONAYLI nor XL_ONAYSIZ leaves manager approval
        ' unfiltered.
        If Label16.Text = XL_ONAYLI Then SQL &= " AND MAS.a_yononay = 1"
        If Label16.Text = XL_ONAYSIZ Then SQL &= " AND MAS.a_yononay = 0"
        SQL &= " GROUP BY STK.a_kod, STK.a_adi, STK.a_birim ORDER BY STK.a_kod"
        ' Each call replaces the grid's source, so it shows only the latest filters.
        DGV1.DataSource = SQL_TABLO(SQL, PRM)
    End Sub
End Class
