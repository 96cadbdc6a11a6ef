''' <summary>
''' "Grafik Özel" print of the transfer slip TUR / IDD, read through the view depo_trans that the
''' caller has just built (template r_depo_trsist.frx, as the plain "Grafik" print of the same
''' lines), or of the transfer request IDD when TUR is 89 (DEPISTEK; template r_depo_istek.frx, with
''' the column names of DEPISTEK's "Grafik" print).
''' Button1 shows it in the report viewer, Button2 prints it at once.
''' </summary>
Public Class A_GRPYAZDIR
    Inherits System.Windows.Forms.Form

    Public TUR As Long = 0
    Public IDD As Long = 0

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
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 40)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "&Önizle"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(138, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 40)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Yazdır"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(264, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 40)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "&Kapat"
        '
        'A_GRPYAZDIR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 64)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "A_GRPYAZDIR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Grafik Özel Yazdır"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click
        Dim PRM As New Dictionary(Of String, Object) From {{"@tur", TUR}, {"@id", IDD}}
        Dim SQL As String = "SELECT * FROM depo_trans WHERE a_tur = @tur AND a_id = @id ORDER BY a_sira"
        Dim FR As New FR_Goster
        FR.R_DOSYA = "r_depo_trsist.frx"
        If TUR = 89 Then
            SQL = "SELECT MAS.a_id, MAS.a_kod, MAS.a_bno, MAS.a_tarih, MAS.a_starih, MAS.a_ack, MAS.a_tutar, DET.a_sira AS Det_a_sira, DET.a_miktar AS Det_a_miktar,"
            SQL &= " DET.a_fiyat AS Det_a_fiyat, DET.a_tutar AS Det_a_tutar, DET.a_kapamik AS Det_a_kapamik, STK.a_kod AS Stok_a_kod, STK.a_adi AS Stok_a_adi, STK.a_birim,"
            SQL &= " GDEPO.a_adi AS Gir_Depo_a_adi, CDEPO.a_adi AS Cik_Depo_a_adi"
            SQL &= " FROM " & eyaz.eyazdll4.KUL.tper & "depistmas AS MAS INNER JOIN " & eyaz.eyazdll4.KUL.tper & "depistdet AS DET ON MAS.a_id = DET.a_id"
            SQL &= " INNER JOIN " & eyaz.eyazdll4.KUL.tfrm & "stok AS STK ON DET.a_stok_id = STK.a_id"
            SQL &= " LEFT JOIN " & eyaz.eyazdll4.KUL.tfrm & "ambar AS CDEPO ON MAS.a_cdepo_id = CDEPO.a_id LEFT JOIN " & eyaz.eyazdll4.KUL.tfrm & "ambar AS GDEPO ON MAS.a_gdepo_id = GDEPO.a_id"
            SQL &= " WHERE MAS.a_id = @id ORDER BY DET.a_sira"
            FR.R_DOSYA = "r_depo_istek.frx"
        End If
        FR.R_TUR = "DATA1"
        FR.R_VERI = eyaz.eyazdll4.SQL_TABLO(SQL, PRM)
        FR.R_VERI1 = eyaz.eyazdll4.SQL_TABLO(SQL, PRM)
        FR.R_SQL = ""
        FR.R_YAZDIR = sender Is Button2
        FR.ShowDialog()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
