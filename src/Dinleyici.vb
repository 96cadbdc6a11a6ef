Imports eyaz.eyazdll4

''' <summary>
''' Telefon Araması Yakala (menu A02_07): the caller-ID window. One shared instance is
''' callid.TEL_YAKALA, shown by ANA at start. While the window is visible the caller-ID device
''' (Cihaz) is listened to: each call is logged in men_telefon and the caller's customer is looked up
''' by phone as the customer card (Info_1) does; the card or a delivery bill (satisH) can be opened
''' for the caller.
''' </summary>
Public Class Dinleyici
    Inherits System.Windows.Forms.Form

    Private WithEvents Cihaz As New AxCIDV5CALLERIDLib.AxCIDv5
    ''' <summary>Customer (cari a_id) of the last caller, 0 when the number is unknown.</summary>
    Public Cari_Id As Long = 0
    Private Cari_Adi As String = ""

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form, bileşen listesini temizler.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then Cihaz.Durdur()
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.L_TELEFON = New System.Windows.Forms.Label()
        Me.L_CARI = New System.Windows.Forms.Label()
        Me.B_Kart = New System.Windows.Forms.Button()
        Me.B_Paket = New System.Windows.Forms.Button()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.B_Paket)
        Me.Panel1.Controls.Add(Me.B_Kart)
        Me.Panel1.Controls.Add(Me.L_CARI)
        Me.Panel1.Controls.Add(Me.L_TELEFON)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(520, 96)
        Me.Panel1.TabIndex = 0
        '
        'L_TELEFON
        '
        Me.L_TELEFON.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Bold)
        Me.L_TELEFON.Location = New System.Drawing.Point(8, 8)
        Me.L_TELEFON.Name = "L_TELEFON"
        Me.L_TELEFON.Size = New System.Drawing.Size(300, 28)
        Me.L_TELEFON.Text = ""
        '
        'L_CARI
        '
        Me.L_CARI.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.L_CARI.Location = New System.Drawing.Point(8, 44)
        Me.L_CARI.Name = "L_CARI"
        Me.L_CARI.Size = New System.Drawing.Size(300, 44)
        Me.L_CARI.Text = ""
        '
        'B_Kart
        '
        Me.B_Kart.Location = New System.Drawing.Point(320, 8)
        Me.B_Kart.Name = "B_Kart"
        Me.B_Kart.Size = New System.Drawing.Size(190, 38)
        Me.B_Kart.TabIndex = 0
        Me.B_Kart.Text = "Müşteri Kartı"
        '
        'B_Paket
        '
        Me.B_Paket.Location = New System.Drawing.Point(320, 50)
        Me.B_Paket.Name = "B_Paket"
        Me.B_Paket.Size = New System.Drawing.Size(190, 38)
        Me.B_Paket.TabIndex = 1
        Me.B_Paket.Text = "Paket Adisyon"
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV1.BackgroundColor = System.Drawing.Color.White
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowHeadersVisible = False
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.TabIndex = 1
        '
        'Dinleyici
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 340)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Dinleyici"
        Me.Text = "Telefon Araması Yakala"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents L_TELEFON As System.Windows.Forms.Label
    Friend WithEvents L_CARI As System.Windows.Forms.Label
    Friend WithEvents B_Kart As System.Windows.Forms.Button
    Friend WithEvents B_Paket As System.Windows.Forms.Button
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView

    Private Sub Dinleyici_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Listele()
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    ''' <summary>Only a visible window listens, so a hidden one leaves the calls to another.</summary>
    Private Sub Dinleyici_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then Cihaz.Baslat() Else Cihaz.Durdur()
    End Sub

    ''' <summary>
    ''' A call on line Hat from Numara: the caller's customer is looked up, the call is logged in
    ''' men_telefon (a_durum: known or new customer) and shown on top of the list.
    ''' </summary>
    Public Sub Cihaz_Arama(ByVal Hat As String, ByVal Numara As String) Handles Cihaz.Arama
        L_TELEFON.Text = Numara
        Cari_Bul()
        Dim Durum As String = If(Cari_Id = 0, "Yeni Müşteri", "Kayıtlı Müşteri")
        SQL_KOS("INSERT INTO " & KUL.tfrm & "men_telefon (a_anahtar, a_hat, a_telefon, a_tarih, a_tarsa, a_saat, a_durum) VALUES (@k, @h, @t, @d, @s, @s, @u)",
                New Dictionary(Of String, Object) From {{"@k", Hat & "-" & Now.ToString("yyyyMMddHHmmssfff")}, {"@h", Strings.Left(Hat, 10)}, {"@t", Numara},
                                                        {"@d", Today}, {"@s", Now}, {"@u", Sozlukde_Bul(Durum, L_LISAN)}})
        Listele()
        If Visible Then Activate()
    End Sub

    ''' <summary>The customer of the number in L_TELEFON, found as the customer card finds it.</summary>
    Private Sub Cari_Bul()
        Dim KART As New Info_1
        KART.TELEFON.Text = L_TELEFON.Text
        KART.Bul()
        Cari_Id = KART.Cari_Id
        Cari_Adi = KART.TextBox1.Text
        L_CARI.Text = If(Cari_Id = 0, Sozlukde_Bul("Yeni Müşteri", L_LISAN), KART.L_KOD.Text & " " & Cari_Adi)
        KART.Dispose()
    End Sub

    ''' <summary>Today's calls, the latest first.</summary>
    Private Sub Listele()
        DGV1.DataSource = SQL_TABLO("SELECT a_hat, a_telefon, a_saat, a_durum FROM " & KUL.tfrm & "men_telefon WHERE a_tarih = @d ORDER BY a_tarsa DESC",
                                    New Dictionary(Of String, Object) From {{"@d", Today}})
        If DGV1.Columns.Count = 0 Then Exit Sub
        DGV1.Columns("a_hat").HeaderText = "Hat"
        DGV1.Columns("a_telefon").HeaderText = "Telefon"
        DGV1.Columns("a_saat").HeaderText = "Saat"
        DGV1.Columns("a_saat").DefaultCellStyle.Format = "HH:mm:ss"
        DGV1.Columns("a_durum").HeaderText = "Durum"
    End Sub

    ''' <summary>The customer card of the caller: the found card, or a new one with the number.</summary>
    Private Sub B_Kart_Click(sender As Object, e As EventArgs) Handles B_Kart.Click
        If L_TELEFON.Text = "" Then Exit Sub
        Dim A As New Info_1
        If MdiParent IsNot Nothing Then A.MdiParent = MdiParent
        A.TELEFON.Text = L_TELEFON.Text
        A.Show()
    End Sub

    ''' <summary>
    ''' A delivery bill for the caller (satisH as the package screen, a new sale on the caller's
    ''' customer). An unknown caller gets the customer card first.
    ''' </summary>
    Private Sub B_Paket_Click(sender As Object, e As EventArgs) Handles B_Paket.Click
        If L_TELEFON.Text = "" Then Exit Sub
        Cari_Bul()
        If Cari_Id = 0 Then
            B_Kart_Click(sender, e)
            Exit Sub
        End If
        Dim A As New satisH
        A.Text = "T-Set Paket Adisyon Modülü"
        A.Show()
        A.SimpleButton1.PerformClick()
        A.Label2.Text = Cari_Adi
        A.Label2.Tag = Cari_Id
    End Sub
End Class
