Imports eyaz.eyazdll4

''' <summary>
''' Sevkiyat Raporları (menu A03_10): the delivery (Paket Adisyon) bills closed between two dates,
''' one row per bill with its customer and net amount.
''' </summary>
Public Class R_Sevkiyat
    Inherits System.Windows.Forms.Form

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Lets the user pick two dates and, on Raporla, reads the closed delivery bills in that range
    ''' into a table that FR_Goster shows through the res_sevkiyat.frx form. Both date boxes are
    ''' filled on load, and Kapat disposes the window.
    ''' </summary>
    Friend WithEvents TbTarih1 As eyaz.TbTarih
    Friend WithEvents TbTarih2 As eyaz.TbTarih
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub R_Sevkiyat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both boxes start with the same TTAR.TARIH() value, so the default range covers a single
        ' date.
        TbTarih1.TextBox1.Text = TTAR.TARIH()
        TbTarih2.TextBox1.Text = TTAR.TARIH()
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The dates reach the query as parameters through CDate, which reads them with the
        ' dd.MM.yyyy pattern set at startup; "yer" keeps only the Paket Adisyon bills.
        Dim Prm As New Dictionary(Of String, Object) From {{"yer", XL_PaketAdisyon}, {"t1", CDate(TbTarih1.TarihUk)}, {"t2", CDate(TbTarih2.TarihUk)}}
        ' The net amount is the sum of amount minus discount over the grouped lines: lines of 100
        ' with a 10 discount and 50 with none give 140.
        Dim SQL As String = "SELECT K.a_master_id AS a_adsnosu, K.a_ktarih, C.a_kod, C.a_adi, SUM(K.a_tut - K.a_isktutar) AS a_tutar"
        ' The outer join keeps bills that have no customer; their code and name come back empty.
        SQL &= " FROM " & KUL.tfrm & "men_adskapat AS K LEFT OUTER JOIN " & KUL.tfrm & "cari AS C ON K.a_cid = C.a_id"
        SQL &= " WHERE K.a_yer = @yer AND K.a_ktarih BETWEEN @t1 AND @t2"
        SQL &= " GROUP BY K.a_master_id, K.a_ktarih, C.a_kod, C.a_adi ORDER BY K.a_ktarih, K.a_master_id"

        Dim FRM As New FR_Goster
        FRM.R_TUR = "DATA"
        FRM.R_DOSYA = "res_sevkiyat.frx"
        ' The report gets rows already read here, so R_SQL stays empty.
        FRM.R_VERI = SQL_TABLO(SQL, Prm)
        FRM.R_SQL = ""
        ' The report opens inside the main window, without blocking this one.
        FRM.MdiParent = Genel.F_Ana
        FRM.Show()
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
        Me.TbTarih1 = New eyaz.TbTarih()
        Me.TbTarih2 = New eyaz.TbTarih()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 23)
        Me.Label1.Text = "Başlangıç Tarihi"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 23)
        Me.Label2.Text = "Bitiş Tarihi"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TbTarih1
        '
        Me.TbTarih1.Location = New System.Drawing.Point(138, 12)
        Me.TbTarih1.Name = "TbTarih1"
        Me.TbTarih1.Size = New System.Drawing.Size(166, 23)
        Me.TbTarih1.TabIndex = 0
        '
        'TbTarih2
        '
        Me.TbTarih2.Location = New System.Drawing.Point(138, 41)
        Me.TbTarih2.Name = "TbTarih2"
        Me.TbTarih2.Size = New System.Drawing.Size(166, 23)
        Me.TbTarih2.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 40)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Raporla"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(160, 76)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(144, 40)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Kapat"
        '
        'R_Sevkiyat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 130)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TbTarih2)
        Me.Controls.Add(Me.TbTarih1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "R_Sevkiyat"
        Me.Text = "Sevkiyat Raporları"
        Me.ResumeLayout(False)

    End Sub
End Class
