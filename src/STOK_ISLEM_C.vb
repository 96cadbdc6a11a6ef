Imports eyaz.eyazdll4

''' <summary>
''' Fire İşlemleri (menu A02_15): stock waste slips.
''' </summary>
Public Class STOK_ISLEM_C
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The stock combo's SelectedValue is the chosen item's a_id once Load has bound the list.
    ''' </summary>
    Friend WithEvents CStok As System.Windows.Forms.ComboBox
    Friend WithEvents CDepo As System.Windows.Forms.ComboBox
    Friend WithEvents TMik As eyaz.Tsayi
    Friend WithEvents TAck As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton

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
        Me.CStok = New System.Windows.Forms.ComboBox()
        Me.CDepo = New System.Windows.Forms.ComboBox()
        Me.TMik = New eyaz.Tsayi()
        Me.TAck = New System.Windows.Forms.TextBox()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.CStok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CStok.Location = New System.Drawing.Point(12, 12)
        Me.CStok.Size = New System.Drawing.Size(396, 28)
        Me.CDepo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CDepo.Location = New System.Drawing.Point(12, 50)
        Me.CDepo.Size = New System.Drawing.Size(236, 28)
        Me.TMik.Location = New System.Drawing.Point(258, 50)
        Me.TMik.Size = New System.Drawing.Size(150, 28)
        Me.TAck.Location = New System.Drawing.Point(12, 88)
        Me.TAck.Size = New System.Drawing.Size(396, 28)
        Me.TAck.Text = "Fire"
        Me.Button1.Location = New System.Drawing.Point(12, 140)
        Me.Button1.Size = New System.Drawing.Size(190, 45)
        Me.Button1.Text = "Kaydet"
        Me.Button2.Location = New System.Drawing.Point(218, 140)
        Me.Button2.Size = New System.Drawing.Size(190, 45)
        Me.Button2.Text = "Çıkış"
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CStok, Me.CDepo, Me.TMik, Me.TAck, Me.Button1, Me.Button2})
        Me.SuspendLayout()
        '
        'STOK_ISLEM_C
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 200)
        Me.Name = "STOK_ISLEM_C"
        Me.Text = "Fire İşlemleri"
        Me.ResumeLayout(False)

    End Sub

    Private Sub STOK_ISLEM_C_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CStok.DisplayMember = "a_adi" : CStok.ValueMember = "a_id"
        ' DisplayMember and ValueMember are set before DataSource, so the list shows a_adi while
        ' SelectedValue returns a_id.
        CStok.DataSource = SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "stok ORDER BY a_adi", "T")
        CDepo.DisplayMember = "a_adi" : CDepo.ValueMember = "a_id"
        CDepo.DataSource = SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "ambar ORDER BY a_id", "T")
    End Sub

    ''' <summary>
    ''' "Kaydet": a stock exit slip (52, gc C) of the waste: header and line in stkhmas / stkhdet,
    ''' and the quantity leaves the stock card and the depot.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The checks are joined with Or, so all three are always evaluated. Only an empty product
        ' or depot choice, or a quantity of exactly zero, stops the save.
        If CStok.SelectedValue Is Nothing Or CDepo.SelectedValue Is Nothing Or TMik.D_Deger = 0 Then
            MKUTU("Lütfen Ürün, Depo ve Miktar Giriniz.", "T", "Uyarı")
            Exit Sub
        End If
        Dim STK As New STOK_BILGI
        ' BUL fills STK.SKART, which supplies the stock id and the sale price (S06_sfiyat) used as
        ' the unit price below.
        STK.BUL(CLng(CStok.SelectedValue))
        ' One number serves as the slip id and, with the FIRE- prefix, as its code and document
        ' number: for example, 125 gives "FIRE-125" in both a_kod and a_bno.
        Dim Id As Long = TSAY.MAX_FIS_SC(52, 1)
        ' Both inserts share this one dictionary. The total is computed in SQL as @m * @f, so 3
        ' pieces at 12.50 store 37.50 in a_tuttop and a_tutar.
        Dim P As New Dictionary(Of String, Object) From {{"i", Id}, {"k", "FIRE-" & Id}, {"a", TAck.Text}, {"t", Today}, {"d", CLng(CDepo.SelectedValue)},
            {"s", STK.SKART.S00_id}, {"m", TMik.D_Deger}, {"f", STK.SKART.S06_sfiyat}, {"u", CLng(Val(KUL.KOD))}}
        If SQL_KOS("INSERT INTO " & KUL.tper & "stkhmas (a_gc, a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_cari_id, a_ambar_id, a_isktop, a_kdvtop, a_tuttop, a_cuser, a_cdate, a_bloke, a_kesin)" &
                   " VALUES ('C', 52, @i, @k, @k, @a, @t, 0, @d, 0, 0, @m * @f, @u, @t, 0, 1)", P) Then
            ' The detail line is written only after the header insert returns True.
            If SQL_KOS("INSERT INTO " & KUL.tper & "stkhdet (a_gc, a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isktut, a_tutar, a_ack, a_bloke, a_kesin)" &
                       " VALUES ('C', 52, @i, 1, @t, 0, @s, @d, @m, @f, 0, 0, 0, 0, @m * @f, @a, 0, 1)", P) Then
                ' The card and depot quantities change only when both inserts succeed. The same
                ' quantity and the "C+" mode go to both calls.
                BG.stok_miktar(STK.SKART.S00_id, TMik.D_Deger, "C+")
                BG.depo_stok_miktar(CLng(CDepo.SelectedValue), STK.SKART.S00_id, TMik.D_Deger, "C+")
            End If
        End If
        ' Only the quantity is cleared, so the product, depot and description stay for the next
        ' slip.
        TMik.TextBox1.Text = ""
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
