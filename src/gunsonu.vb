Imports eyaz.eyazdll4

''' <summary>
''' Gün Sonu Özeti (menu A03_01): the day-end summary of the work tables men_gtblsonfat (closed
''' bills) and men_gtblson (their payments), filled for this user and the chosen day by the sales
''' and collection report's own routine.
''' </summary>
Public Class gunsonu
    Inherits System.Windows.Forms.Form

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' TbTarih1 holds the report day; its TarihUk comes back empty when the typed date is not
    ''' valid.
    ''' </summary>
    Friend WithEvents TbTarih1 As eyaz.TbTarih
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub gunsonu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form opens on today's date.
        TbTarih1.TextBox1.Text = TTAR.TARIH()
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' VERI: the day's bills per place; VERI1: the day's payments per branch, place and cash or
    ''' bank account.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' An invalid date stops the report before any work table is filled.
        If TbTarih1.TarihUk = "" Then
            MKUTU("Lütfen geçerli bir tarih belirtiniz.", "T", "Uyarı")
            TbTarih1.Focus()
            Exit Sub
        End If
        ' Rapor_Tah_Sat is built only to run its table filling, with its from and to dates both
        ' set to the chosen day; it is not shown here, and Using disposes it afterwards.
        Using R As New Rapor_Tah_Sat
            R.TbTarih1.TextBox1.Text = TbTarih1.TextBox1.Text : R.TbTarih2.TextBox1.Text = TbTarih1.TextBox1.Text
            R.Is_Tablolarini_Doldur()
        End Using
        Dim SQL As String
        ' Both queries share these parameters: the user code as an integer and the day as a date.
        ' Closed bills filter on a_ktarih, payments on a_tarih.
        Dim Prm As New Dictionary(Of String, Object) From {{"user", CInt(Val(KUL.KOD))}, {"tarih", CDate(TbTarih1.TarihUk)}}
        ' Each place gets one row holding its bill count, so three bills at one place give a
        ' single row with Adet 3.
        SQL = "SELECT a_yer, COUNT(1) AS Adet FROM " & KUL.tfrm & "men_gtblsonfat"
        SQL &= " WHERE a_user = @user AND a_ktarih = @tarih GROUP BY a_yer ORDER BY a_yer"
        Dim VERI As DataTable = SQL_TABLO(SQL, Prm)
        ' Payments are summed per branch, place and account, so two payments of 50 to one cash
        ' account give Tut_Top 100.
        SQL = "SELECT a_subead, a_islemyer, a_refkod, a_refadi, SUM(a_tutar) AS Tut_Top FROM " & KUL.tfrm & "men_gtblson"
        SQL &= " WHERE a_user = @user AND a_tarih = @tarih GROUP BY a_subead, a_islemyer, a_refkod, a_refadi ORDER BY a_subead, a_islemyer, a_refkod"
        Dim VERI1 As DataTable = SQL_TABLO(SQL, Prm)

        ' The report form takes both tables as its data, leaves R_SQL empty, and opens as a child
        ' of the main window.
        Dim FRM As New FR_Goster
        FRM.R_TUR = "DATA1"
        FRM.R_DOSYA = "res_gunsonu.frx"
        FRM.R_VERI = VERI
        FRM.R_VERI1 = VERI1
        FRM.R_SQL = ""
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 23)
        Me.Label1.Text = "Tarih"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TbTarih1
        '
        Me.TbTarih1.Location = New System.Drawing.Point(138, 12)
        Me.TbTarih1.Name = "TbTarih1"
        Me.TbTarih1.Size = New System.Drawing.Size(166, 23)
        Me.TbTarih1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 47)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 40)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Raporla"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(160, 47)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(144, 40)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "Kapat"
        '
        'gunsonu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 100)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TbTarih1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "gunsonu"
        Me.Text = "Gün Sonu Özeti"
        Me.ResumeLayout(False)

    End Sub
End Class
