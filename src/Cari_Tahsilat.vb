Imports eyaz.eyazdll4

''' <summary>
''' Cari Hesap Tahsilat (menu A02_12): collections from customer accounts (men_caritahsil).
'''
''' </summary>
Public Class Cari_Tahsilat
    Inherits System.Windows.Forms.Form

    Friend WithEvents LCari As System.Windows.Forms.Label
    Friend WithEvents TTutar As eyaz.Tsayi
    Friend WithEvents KASA1 As DevExpress.XtraEditors.SimpleButton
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
        Me.LCari = New System.Windows.Forms.Label()
        Me.TTutar = New eyaz.Tsayi()
        Me.KASA1 = New DevExpress.XtraEditors.SimpleButton()
        Me.TAck = New System.Windows.Forms.TextBox()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.LCari.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCari.Location = New System.Drawing.Point(12, 12)
        Me.LCari.Size = New System.Drawing.Size(396, 28)
        Me.LCari.Text = "Cari Hesap:"
        Me.TTutar.Location = New System.Drawing.Point(12, 50)
        Me.TTutar.Size = New System.Drawing.Size(150, 28)
        Me.KASA1.Location = New System.Drawing.Point(172, 50)
        Me.KASA1.Size = New System.Drawing.Size(236, 28)
        Me.KASA1.Text = "..."
        Me.TAck.Location = New System.Drawing.Point(12, 88)
        Me.TAck.Size = New System.Drawing.Size(396, 28)
        Me.Button1.Location = New System.Drawing.Point(12, 140)
        Me.Button1.Size = New System.Drawing.Size(190, 45)
        Me.Button1.Text = "Kaydet"
        Me.Button2.Location = New System.Drawing.Point(218, 140)
        Me.Button2.Size = New System.Drawing.Size(190, 45)
        Me.Button2.Text = "Çıkış"
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LCari, Me.TTutar, Me.KASA1, Me.TAck, Me.Button1, Me.Button2})
        Me.SuspendLayout()
        '
        'Cari_Tahsilat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 200)
        Me.Name = "Cari_Tahsilat"
        Me.Text = "Cari Hesap Tahsilat"
        Me.ResumeLayout(False)

    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Kasa_Fisi reads the cash account id from KASA1.Tag, so the voucher cannot be written
        ' while that Tag is still 0.
        Hesap_Sec(KASA1, "kasa", True)
    End Sub

    Private Sub LCari_Click(sender As Object, e As EventArgs) Handles LCari.Click
        Dim C As New musteri
        C.ShowDialog()
        ' A nonzero Label1.Tag in the musteri dialog means a customer was picked; otherwise LCari
        ' keeps its earlier customer and Tag.
        If Val(C.Label1.Tag) <> 0 Then
            LCari.Text = C.Label1.Text
            LCari.Tag = Val(C.Label1.Tag)
        End If
        ' ShowDialog does not dispose the form, and its values are read before this.
        C.Dispose()
    End Sub

    Private Sub KASA1_Click(sender As Object, e As EventArgs) Handles KASA1.Click
        Hesap_Sec(KASA1, "kasa")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    ' The cash voucher (29 collection, 30 payment) of the account in LCari; its id, 0 when not written.
    Protected Function Kasa_Fisi(ByVal Tur As Long) As Integer
        ' Each of the three checks is evaluated (Or, not OrElse), and any zero stops the voucher;
        ' a zero return tells Kaydet not to go on.
        If Val(LCari.Tag) = 0 Or TTutar.D_Deger = 0 Or Val(KASA1.Tag) = 0 Then
            MKUTU("Lütfen Cari Hesap, Tutar ve Kasa Seçimi Yapınız.", "T", "Uyarı")
            Return 0
        End If
        Dim A As New XKasa_Dekontlari
        A.V01_Cari_Id = Val(LCari.Tag)
        A.V01_Kasa_Id = Val(KASA1.Tag)
        ' The reference id is the customer id as well, so the voucher points back to the account
        ' in LCari.
        A.V04_RefId = Val(LCari.Tag)
        A.V05_Tarihi = TTAR.TARIH
        A.V06_Aciklama = TAck.Text
        A.V07_Tutar = TTutar.D_Deger
        A.V08_IslemYeri = "KASA"
        A.V13_Dovtut = TTutar.D_Deger
        A.V15_SubeId = Val(KUL.ID_SUBE)
        ' A shift id is set only when Vardiya_Kontrol reports that shifts are in use; otherwise
        ' V16_VardiyaId is left as it is.
        If Vardiya_Kontrol() Then A.V16_VardiyaId = Vardiya_Bul()
        Dim Id As Integer = A.Dekont_Ekle(Tur)
        ' A returned id of 0 means Dekont_Ekle failed; the caller gets that 0 and stops.
        If Id = 0 Then MKUTU("Hata : Kasa Fişi Eklenemedi", "T", "Uyarı")
        Return Id
    End Function

    ''' <summary>
    ''' "Kaydet": a cash collection voucher (29) from the customer, its account entry, and the
    ''' collection row in men_caritahsil.
    ''' </summary>
    Protected Overridable Sub Kaydet()
        ' The voucher comes first because its id makes the account entry's numbers and the a_id of
        ' the men_caritahsil row; without it nothing else is written.
        Dim Id As Integer = Kasa_Fisi(29)
        If Id = 0 Then Exit Sub
        Dim TRS As New TERS_ISLEM
        TRS.T03_T_ID = Val(LCari.Tag)
        ' With voucher id 57, both the transaction and document numbers become "KT-57", and
        ' T11_YER_ID with T12_YER_TUR 29 ties the entry to that voucher.
        TRS.T04_ISLEM_NO = "KT-" & Id
        TRS.T05_BELGE_NO = "KT-" & Id
        TRS.T07_TARIH = TTAR.TARIH
        TRS.T08_ACK = TAck.Text
        TRS.T09_MEBLA = TTutar.D_Deger
        TRS.T10_YER = "KASA"
        TRS.T11_YER_ID = Id
        TRS.T12_YER_TUR = 29
        TRS.EKLE(29)
        SQL_KOS("INSERT INTO " & KUL.tfrm & "men_caritahsil (a_tur, a_id, a_cid, a_tarih, a_tutar) VALUES (29, @i, @c, @t, @m)", New Dictionary(Of String, Object) From {{"i", Id}, {"c", CLng(Val(LCari.Tag))}, {"t", Today}, {"m", TTutar.D_Deger}})
        ' Only amount and note are cleared; the customer and the cash account stay chosen for the
        ' next collection.
        TTutar.TextBox1.Text = ""
        TAck.Text = ""
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Kaydet()
    End Sub
End Class
