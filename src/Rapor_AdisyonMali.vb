' Runs a report on billing rows from the men_adskapat table that have a_mali=1 and a closing time
' within a chosen range, optionally for one branch, and opens it in an FR_Goster window. The load
' handler sets default dates and times and fills the branch list, which has an extra id-0 entry.
' The button handler reads those controls, builds the grouped SQL, and passes two result tables to
' the viewer.
Imports eyaz.eyazdll4
Public Class Rapor_AdisyonMali

    Private Sub Rapor_AdisyonMali_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtSube As New DataTable
        Dim SQL As String = ""
        Dim subeid As Integer = 0

        TbTarih1.TextBox1.Text = TTAR.TARIH
        Tbtextbox2.TextBox1.Text = TTAR.TARIH
        ' The default times cover the whole day, so leaving both dates the same reports that full
        ' day.
        TbSaat1.TextBox1.Text = "00:00:00"
        TbSaat2.TextBox1.Text = "23:59:59"

        SQL = "SELECT a_id, a_adi from " & KUL.tfrm & "sube"

        dtSube = SQL_TABLO(SQL, "sube", True, True, True)
        ' The added row has id 0, which Button1_Click reads as "no branch filter".
        dtSube.Rows.Add(0, XL_Tumu)
        ComboBox1.ValueMember = "a_id"
        ComboBox1.DisplayMember = "a_adi"
        ComboBox1.DataSource = dtSube
        ComboBox1.SelectedValue = 0

        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim SQL As String
        Dim dtRapor As New DataTable
        Dim dtRapor1 As New DataTable
        Dim subeid As Integer = 0
        Dim BasT As String = ""
        Dim BitT As String = ""

        subeid = CInt(ComboBox1.SelectedValue)

        ' Each bound is the date from TarihUk plus the time text. BETWEEN includes both ends, so
        ' 23:59:59 on the end date still matches.
        BasT = TbTarih1.TarihUk & " " & TbSaat1.TextBox1.Text
        BitT = Tbtextbox2.TarihUk & " " & TbSaat2.TextBox1.Text

        SQL = ""

        SQL = "SELECT AdsKapat.a_subeid, Sube.a_adi AS sube, AdsKapat.a_adsnosu, AdsKapat.a_fatid, SUM(AdsKapat.a_tut - AdsKapat.a_isktutar) AS a_nettop, SUM(AdsKapat.a_isktutar) "
        SQL = SQL & "  AS a_isktop, SUM(AdsKapat.a_tut) AS a_tuttop, AdsMas.a_tarih, AdsMas.a_saat, AdsKapat.a_ksaat, Masa.a_adi"
        SQL = SQL & " FROM " & KUL.tfrm & "men_adskapat AS AdsKapat INNER JOIN"
        SQL = SQL & " " & KUL.tfrm & "men_adisyonmas AS AdsMas ON AdsKapat.a_master_id = AdsMas.a_id INNER JOIN"
        SQL = SQL & " " & KUL.tfrm & "men_masa AS Masa ON AdsKapat.a_mid = Masa.a_id LEFT OUTER JOIN"
        SQL = SQL & " " & KUL.tfrm & "sube AS Sube ON AdsKapat.a_subeid = Sube.a_id"
        ' Single quotes are doubled so that the bounds stay inside their SQL string literals.
        SQL = SQL & " WHERE  (AdsKapat.a_ksaat BETWEEN '" & BasT.Replace("'", "''") & "' AND '" & BitT.Replace("'", "''") & "')"

        If subeid <> 0 Then
            SQL = SQL & " AND (AdsKapat.a_subeid = " & subeid & ")"
        End If

        SQL = SQL & " AND (AdsKapat.a_mali=1)"

        ' a_yer is grouped on but not selected, so one bill can show up as more than one row. Each
        ' row's net is SUM(a_tut - a_isktutar).
        SQL = SQL & " GROUP BY AdsKapat.a_subeid, Sube.a_adi, AdsKapat.a_adsnosu, AdsKapat.a_yer, AdsKapat.a_fatid, AdsMas.a_tarih, AdsMas.a_saat, AdsKapat.a_ksaat, Masa.a_adi"

        dtRapor = SQL_TABLO(SQL, "ACIK", True, True, True)
        ' The same query runs twice, giving the viewer two separate tables for R_VERI and R_VERI1.
        dtRapor1 = SQL_TABLO(SQL, "ACIK", True, True, True)

        Dim F_Goster As New FR_Goster

        F_Goster.R_TUR = "DATA2"
        F_Goster.R_DOSYA = "res_adisyonm.frx"
        F_Goster.R_VERI = dtRapor
        F_Goster.R_VERI1 = dtRapor1
        F_Goster.R_SQL = ""
        F_Goster.AutoSize = True
        F_Goster.MdiParent = Genel.F_Ana
        F_Goster.Show()

        FARE(Me, 0)
    End Sub

End Class
