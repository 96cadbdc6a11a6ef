' Builds a restaurant end-of-day report. On load it fills a branch picker and a default date and
' time window. On the button click it runs a series of SQL queries over closed bill lines, deleted
' lines, payments, expenses and stock groups, and hands every resulting table to a report viewer
' form. Most queries share the same time window, the optional branch id and the optional a_mali
' flag. The branch id is read from the field aa. The selection-change handler sets aa, and the
' load handler triggers it by setting SelectedIndex, so load must finish before a click. Date
' strings pass through SqlMetin before they are embedded in quoted SQL literals.
Imports eyaz
Imports eyaz.eyazdll4
Public Class Rapor_restorant

    ''' <summary>
    ''' Pairs an id with a display name so a ComboBox can list names while the code reads the id
    ''' back from the selected item.
    ''' </summary>
    Public Class CBLBidad
        Private id As String
        Private ad As String
        Public Sub New(ByVal idd As String, ByVal Add As String)
            id = idd
            ad = Add
        End Sub
        Public ReadOnly Property Idd() As String
            Get
                Return id
            End Get
        End Property
        Public ReadOnly Property Add() As String
            Get
                Return ad
            End Get
        End Property

        ''' <summary>
        ''' The ComboBox calls ToString to render each item, so returning Add makes the list show
        ''' the name instead of the type name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Add
        End Function
    End Class
    ''' <summary>
    ''' Holds the currently selected combo item. ComboBox1_SelectedIndexChanged assigns it, and
    ''' Button1_Click reads its Idd to decide the branch filter.
    ''' </summary>
    Public aa As CBLBidad
    Private Sub Rapor_restorant_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt1 As New DataTable
        Dim sql As String = ""
        Dim say1 As Integer = 0
        ' Both date boxes start on the same TTAR.TARIH value, so together with the times below the
        ' default window covers that one day.
        TbTarih1.TextBox1.Text = TTAR.TARIH
        Tbtextbox2.TextBox1.Text = TTAR.TARIH
        ' The default window runs from 05:00:00 on the start date to 23:59:59 on the end date.
        TbSaat1.TextBox1.Text = "05:00:00"
        TbSaat2.TextBox1.Text = "23:59:59"
        ' KUL.tfrm is prepended to the table name here and in the queries below, so every table
        ' reference follows the same prefix.
        sql = "SELECT a_id, a_adi from " & KUL.tfrm & "sube"
        dt1 = eyazdll4.SQL_TABLO(sql, "sube", True, True, True)
        ' The first entry carries id "0", which the click handler turns into isubid = 0, meaning
        ' no branch clause is added. Its caption comes from the language lookup.
        ComboBox1.Items.Add(New CBLBidad("0", Sozlukde_Bul("Tümü...", L_LISAN)))
        ' The counter runs from 1 to Count and reads row say1 - 1, so it covers rows 0 to Count -
        ' 1. An empty table adds nothing, leaving only the "all" entry.
        For say1 = 1 To dt1.Rows.Count
            ComboBox1.Items.Add(New CBLBidad(NULN(dt1, say1 - 1, "a_id"), NULA(dt1, say1 - 1, "a_adi")))
        Next
        ' This must come after the items are added. Setting the index raises SelectedIndexChanged,
        ' which fills aa before the user can press the report button.
        ComboBox1.SelectedIndex = 0

        Lisan_Yukle(B_PRJ, Me)
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sql1 As String = ""
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        Dim dt3 As New DataTable
        Dim dt4 As New DataTable
        Dim dt5 As New DataTable
        Dim dt6 As New DataTable
        Dim dt7 As New DataTable
        Dim dt8 As New DataTable
        Dim dt9 As New DataTable
        Dim dt10 As New DataTable
        Dim dt11 As New DataTable
        Dim dt12 As New DataTable
        Dim dt13 As New DataTable
        Dim dt14 As New DataTable
        Dim dt15 As New DataTable
        Dim malidurum As Boolean = False

        Dim isubid As Integer = 0
        Dim sube As String = ""

        Dim Tari1 As String = ""
        Dim Tari2 As String = ""
        Dim Tari3 As String = ""
        Dim ekle As String = ""
        Dim say1 As Integer = 0


        ' Each bound joins the date text from TarihUk with the time box, and dots become slashes.
        ' For example, "d.m.y 05:00:00" becomes "d/m/y 05:00:00", and that string is compared with
        ' BETWEEN in every query.
        Tari1 = TbTarih1.TarihUk & " " & TbSaat1.TextBox1.Text
        Tari2 = Tbtextbox2.TarihUk & " " & TbSaat2.TextBox1.Text
        Tari1 = Tari1.Replace(".", "/")
        Tari2 = Tari2.Replace(".", "/")
        Tari1 = SqlMetin(Tari1)
        Tari2 = SqlMetin(Tari2)
        ' Val turns the selected id into a number. The "all" entry's "0" gives 0, as does any
        ' non-numeric text, and 0 suppresses every branch clause below.
        isubid = Val(aa.Idd)
        If MaliAdisyon.Checked = True Then malidurum = True

        'eğer şube 0 değilse sadece o şuba alınacak.

        'ilk sorgu ikramı ve iptali raporlamıyacak
        sql1 = String.Empty

        ' dt1 sums discount and gross amount per branch over the window. The branch name comes
        ' through a LEFT JOIN on the header's a_sube_id, so a branch id with no matching row still
        ' appears with a null name. The a_tur IN(10,70) test limits which headers count.
        sql1 &= "	SELECT ADSKPT.a_subeid AS a_sube, SUBE.a_adi, SUM(ADSKPT.a_isktutar) AS isk_top, SUM(ADSKPT.a_tut) AS tut_top" & vbNewLine
        sql1 &= "	FROM " & KUL.tfrm & "men_adskapat AS ADSKPT" & vbNewLine
        sql1 &= "	INNER JOIN  " & KUL.tper & "stkhmas AS SHM" & vbNewLine
        sql1 &= "		ON ADSKPT.a_fatid = SHM.a_id" & vbNewLine
        sql1 &= "	LEFT OUTER JOIN " & KUL.tfrm & "sube AS SUBE" & vbNewLine
        sql1 &= "		ON SHM.a_sube_id = SUBE.a_id" & vbNewLine
        sql1 &= "	WHERE (ADSKPT.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "') AND (SHM.a_tur IN(10,70))" & vbNewLine
        If isubid <> 0 Then sql1 &= " AND ADSKPT.a_subeid = " & isubid & vbNewLine
        If malidurum = True Then sql1 &= " AND ADSKPT.a_mali = 1" & vbNewLine

        sql1 &= "	GROUP BY ADSKPT.a_subeid, SUBE.a_adi" & vbNewLine


        dt1 = SQL_TABLO(sql1, "SATIS", True, True, True) 'İKRAM VE İPTAL HARİÇ DİĞER TUTARLAR ŞUBE BAZINDA FİŞ SAYISI


        sql1 = ""
        ' dt6 adds a_yer to the grouping, and its tut_top is net of discount. For example, lines
        ' with a_tut 100 and 50 and a_isktutar 10 and 0 give tut_top 140 and isk_top 10, whereas
        ' dt1 would report 150.
        sql1 = "SELECT AdsKapat.a_subeid, Sube.a_adi, AdsKapat.a_yer, SUM(AdsKapat.a_tut - AdsKapat.a_isktutar) AS tut_top, SUM(AdsKapat.a_isktutar) AS isk_top"
        sql1 = sql1 + " FROM " & KUL.tfrm & "men_adskapat AS AdsKapat LEFT OUTER JOIN"
        sql1 = sql1 + " " & KUL.tfrm & "sube AS Sube ON AdsKapat.a_subeid = Sube.a_id"
        sql1 = sql1 & " WHERE (AdsKapat.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If isubid <> 0 Then sql1 = sql1 & " AND (AdsKapat.a_subeid = " & isubid & ")"
        If malidurum = True Then sql1 = sql1 & " AND (AdsKapat.a_mali=1)"
        sql1 = sql1 & " GROUP BY  AdsKapat.a_subeid, Sube.a_adi, AdsKapat.a_yer"
        dt6 = SQL_TABLO(sql1, "SATIS", True, True, True) 'Şube Bazında Masa  Adisyonlarını Veriyor

        sql1 = ""
        ' dt10 totals quantity per stock item, largest first. It counts only lines whose
        ' a_satdurum is 0 or null.
        sql1 = "SELECT ADSKPT.a_sid, stok.a_kod, stok.a_adi, SUM(ADSKPT.a_mik) AS top_mik"
        sql1 = sql1 + " FROM " & KUL.tfrm & "men_adskapat AS ADSKPT INNER JOIN"
        sql1 = sql1 + " " & KUL.tfrm & "stok AS stok ON ADSKPT.a_sid = stok.a_id"
        sql1 = sql1 & " WHERE (ADSKPT.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        ' The faturakapat subquery compares a_tarih with the two date boxes converted by TR2UK,
        ' without the times. Its range is therefore whole days, while the outer filter uses the
        ' time window.
        sql1 = sql1 & " AND ( ADSKPT.a_fattur IN(10,70) AND ADSKPT.a_fatid  IN ( (SELECT a_fid  FROM " & KUL.tper & "faturakapat WHERE a_tarih BETWEEN '" & SqlMetin(TTAR.TR2UK(TbTarih1.TextBox1.Text)) & "' AND '" & SqlMetin(TTAR.TR2UK(Tbtextbox2.TextBox1.Text)) & "')))"
        If isubid <> 0 Then sql1 = sql1 & " AND (ADSKPT.a_subeid = " & isubid & ")"
        If malidurum = True Then sql1 = sql1 & " AND (ADSKPT.a_mali=1)"
        sql1 = sql1 & " AND  ( ISNULL(ADSKPT.a_satdurum,0) = 0)"
        sql1 = sql1 & " GROUP BY ADSKPT.a_sid, stok.a_kod, stok.a_adi"
        sql1 = sql1 & " ORDER BY SUM(ADSKPT.a_mik) DESC"
        dt10 = SQL_TABLO(sql1, "SATIS", True, True, True)

        ' dt11 lists deleted lines with their reason, user, stock and branch names, filtered on
        ' SIL.a_saat. The CASE has no ELSE, so an a_adsyaz value other than 0 or 1 yields NULL in
        ' a_durum. No a_mali filter applies here.
        sql1 = "SELECT SIL.a_id, SIL.a_sirax, SIL.a_adno, SIL.a_cid, SIL.a_mid, SIL.a_sira, SIL.a_sid, SIL.a_mik, SIL.a_brf, SIL.a_tut, SIL.a_not, SIL.a_tarih, SIL.a_saat, "
        sql1 = sql1 + "  SIL.a_userid, SIL.a_sebepid, STK.a_adi AS STOK, STK.a_kod, USR.a_adi AS kullanici, SEBEP.a_adi AS NEDENACK,Sube.a_adi as a_subeadi ,"
        sql1 = sql1 + "  CASE SIL.a_adsyaz WHEN 0 THEN 'YAZDIRILMADI' WHEN 1 THEN 'YAZDIRILDI' END AS a_durum"


        sql1 = sql1 + " FROM " & KUL.tfrm & "men_silinen AS SIL LEFT OUTER JOIN"
        sql1 = sql1 + " " & KUL.tfrm & "men_iptal_neden AS SEBEP ON SIL.a_sebepid = SEBEP.a_id LEFT OUTER JOIN"
        sql1 = sql1 + " tbl_user AS USR ON SIL.a_userid = USR.a_id LEFT OUTER JOIN"
        sql1 = sql1 + " " & KUL.tfrm & "stok AS STK ON SIL.a_sid = STK.a_id LEFT OUTER JOIN"
        sql1 = sql1 + " " & KUL.tfrm & "sube AS Sube ON SIL.a_subeid = Sube.a_id"
        sql1 = sql1 & " WHERE (SIL.a_saat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If isubid <> 0 Then sql1 = sql1 & " AND (SIL.a_subeid = " & isubid & ")"
        dt11 = SQL_TABLO(sql1, "IPTAL", True, True, True)

        sql1 = String.Empty
        ' dt4 totals payments. The inner query lists bill-closing rows in the window, joins them
        ' to faturakapat by bill id, and the outer query sums a_tutar per branch, type and
        ' reference.
        sql1 &= " SELECT a_sube,a_ftur,a_refid,a_etur,SUM(a_tutar) AS a_tutar ,a_subead,a_refadi,a_refkod" & vbNewLine
        sql1 &= " FROM ( " & vbNewLine
        sql1 &= "SELECT Fatura.a_subeid AS a_sube, Kapat.a_ftur, Kapat.a_fid, Kapat.a_evrak, Kapat.a_refid, Kapat.a_etur, Kapat.a_eid, Kapat.a_tutar, " & vbNewLine
        sql1 &= " ROW_NUMBER() OVER (ORDER BY Kapat.a_fid, Kapat.a_ftur ASC) AS a_sira, Sube.a_adi AS a_subead ," & vbNewLine
        ' Kasa and Banka are both left-joined on the same a_refid. The CASE takes the Kasa name
        ' and code when a_etur is 29, and the Banka values otherwise.
        sql1 &= " CASE Kapat.a_etur WHEN 29 THEN Kasa.a_adi ELSE Banka.a_adi END AS a_refadi , " & vbNewLine
        sql1 &= " CASE Kapat.a_etur WHEN 29 THEN Kasa.a_kod ELSE Banka.a_kod END AS a_refkod " & vbNewLine
        sql1 &= " FROM " & KUL.tper & "faturakapat AS Kapat INNER JOIN" & vbNewLine
        sql1 &= " (" & vbNewLine
        sql1 &= " SELECT a_subeid, a_fatid" & vbNewLine
        sql1 &= " FROM " & KUL.tfrm & "men_adskapat" & vbNewLine
        ' This derived table filters only by the time window and the a_mali flag, so bills from
        ' every branch are included whatever the combo shows.
        sql1 &= " WHERE (a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')" & vbNewLine
        If malidurum = True Then sql1 &= " AND (a_mali=1)" & vbNewLine
        ' Grouping by branch and bill collapses a bill's many lines into one row. Without it, each
        ' payment row would be repeated once per bill line and its amount multiplied.
        sql1 &= " GROUP BY a_subeid, a_fatid " & vbNewLine
        sql1 &= " )" & vbNewLine
        sql1 &= " AS Fatura ON Kapat.a_fid = Fatura.a_fatid " & vbNewLine
        sql1 &= " LEFT OUTER JOIN " & KUL.tfrm & "kasa AS Kasa " & vbNewLine
        sql1 &= " ON Kasa.a_id = Kapat.a_refid " & vbNewLine
        sql1 &= " LEFT OUTER JOIN " & KUL.tfrm & "banka AS Banka " & vbNewLine
        sql1 &= " ON Banka.a_id = Kapat.a_refid " & vbNewLine
        sql1 &= " LEFT OUTER JOIN " & KUL.tfrm & "sube AS Sube" & vbNewLine
        sql1 &= " ON Sube.a_id = Fatura.a_subeid" & vbNewLine
        sql1 &= " WHERE(Kapat.a_ftur IN(10,70))" & vbNewLine
        sql1 &= " ) AS X" & vbNewLine
        sql1 &= " GROUP BY a_sube,a_ftur,a_refid,a_etur,a_subead,a_refadi,a_refkod" & vbNewLine

        dt4 = SQL_TABLO(sql1, "ODEME", True, True, True)


        ' dt5 gives one row per bill and table with the customer, table and location names.
        ' Amounts are net of discount, as in dt6.
        sql1 = "SELECT AdsKapat.a_subeid, Sube.a_adi AS sube, AdsKapat.a_master_id as a_adsnosu, Masa.a_adi AS masa, AdsKapat.a_yer, AdsKapat.a_fatid, cari.a_kod, cari.a_adi, cari.a_id, MasaYer.a_adi AS masayer, "
        sql1 = sql1 & " SUM(AdsKapat.a_tut - AdsKapat.a_isktutar) AS a_tuttop, SUM(AdsKapat.a_isktutar) AS a_isktop"
        sql1 = sql1 & " FROM " & KUL.tfrm & "men_adskapat AS AdsKapat LEFT OUTER JOIN"
        sql1 = sql1 & " " & KUL.tfrm & "cari AS cari ON AdsKapat.a_cid = cari.a_id LEFT OUTER JOIN"
        sql1 = sql1 & " " & KUL.tfrm & "men_masa AS Masa ON AdsKapat.a_mid = Masa.a_id LEFT OUTER JOIN"
        sql1 = sql1 & " " & KUL.tfrm & "men_masayer AS MasaYer ON Masa.a_yerid = MasaYer.a_id LEFT OUTER JOIN"
        sql1 = sql1 & " " & KUL.tfrm & "sube AS Sube ON AdsKapat.a_subeid = Sube.a_id"
        sql1 = sql1 & " WHERE  (AdsKapat.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If isubid <> 0 Then sql1 = sql1 & " AND (AdsKapat.a_subeid = " & isubid & ")"
        If malidurum = True Then sql1 = sql1 & " AND (AdsKapat.a_mali=1)"
        sql1 = sql1 & "GROUP BY AdsKapat.a_subeid, Sube.a_adi, AdsKapat.a_master_id, MasaYer.a_adi, Masa.a_adi, AdsKapat.a_yer, AdsKapat.a_fatid, cari.a_kod, cari.a_adi, cari.a_id"
        dt5 = SQL_TABLO(sql1, "ACIK", True, True, True)

        ' dt3 gives bill header details per branch and bill with the collected amount. Masa is
        ' left-joined but MasaYer is inner-joined, so lines whose table has no matching location
        ' drop out.
        sql1 = "SELECT ADSKPT.a_subeid AS a_sube,ADSKPT.a_fattur AS a_ftur, ADSKPT.a_fatid AS a_fid, SHM.a_kod, SHM.a_bno, SHM.a_tarih, SHM.a_ack, SHM.a_isktop, SHM.a_tuttop, " & vbNewLine
        sql1 &= " CARI.a_kod AS cari_kod, CARI.a_adi AS cari_adi, MAX(FATKAP.a_tutar) AS tahsilat, Sube.a_adi AS Sube_Adi,MasaYer.a_id AS MekanId,MasaYer.a_adi AS MekanAdi" & vbNewLine
        sql1 &= " FROM " & vbNewLine
        sql1 &= " " & KUL.tfrm & "men_adskapat AS ADSKPT " & vbNewLine
        sql1 &= " INNER JOIN " & KUL.tper & "stkhmas AS SHM ON ADSKPT.a_fattur = SHM.a_tur AND ADSKPT.a_fatid = SHM.a_id " & vbNewLine
        sql1 &= " INNER JOIN " & KUL.tfrm & "cari AS CARI ON SHM.a_cari_id = CARI.a_id " & vbNewLine
        sql1 &= " INNER JOIN " & KUL.tfrm & "sube AS Sube ON SHM.a_sube_id = Sube.a_id " & vbNewLine
        ' Payments are pre-summed per bill before the join. For example, payments of 60 and 40
        ' become one FATKAP row of 100, so MAX returns 100 however many bill lines match.
        sql1 &= " LEFT OUTER JOIN (SELECT a_ftur, a_fid, SUM(a_tutar) AS a_tutar FROM " & KUL.tper & "faturakapat GROUP BY a_ftur, a_fid) AS FATKAP ON ADSKPT.a_fattur = FATKAP.a_ftur AND ADSKPT.a_fatid = FATKAP.a_fid" & vbNewLine
        sql1 &= " LEFT OUTER JOIN " & KUL.tfrm & "men_masa AS Masa ON ADSKPT.a_mid = Masa.a_id" & vbNewLine
        sql1 &= " INNER JOIN " & KUL.tfrm & "men_masayer AS MasaYer ON Masa.a_yerid = MasaYer.a_id" & vbNewLine
        sql1 &= " WHERE "
        sql1 = sql1 & " (ADSKPT.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')" & vbNewLine
        If isubid <> 0 Then sql1 = sql1 & " AND ( ADSKPT.a_subeid = " & isubid & ")" & vbNewLine

        sql1 &= " GROUP BY ADSKPT.a_subeid, ADSKPT.a_fattur, ADSKPT.a_fatid, SHM.a_kod, SHM.a_bno, SHM.a_tarih, SHM.a_ack, SHM.a_isktop, SHM.a_tuttop, CARI.a_kod, CARI.a_adi,Sube.a_adi,MasaYer.a_id,MasaYer.a_adi" & vbNewLine

        dt3 = SQL_TABLO(sql1, "ACIK", True, True, True)

        ' dt7 totals gross a_tut per user, highest first. Users missing from tbl_user appear with
        ' a null name, and the branch choice is not applied.
        sql1 = "SELECT " & KUL.tfrm & "men_adskapat.a_userid, tbl_user.a_adi, SUM(" & KUL.tfrm & "men_adskapat.a_tut) AS Toplam"
        sql1 = sql1 & " FROM " & KUL.tfrm & "men_adskapat LEFT OUTER JOIN"
        sql1 = sql1 & " tbl_user ON " & KUL.tfrm & "men_adskapat.a_userid = tbl_user.a_id"
        sql1 = sql1 & " WHERE (" & KUL.tfrm & "men_adskapat.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If malidurum = True Then sql1 = sql1 & " AND (" & KUL.tfrm & "men_adskapat.a_mali=1)"
        sql1 = sql1 & " GROUP BY tbl_user.a_adi, " & KUL.tfrm & "men_adskapat.a_userid"
        sql1 = sql1 & " ORDER BY SUM(" & KUL.tfrm & "men_adskapat.a_tut) DESC"

        dt7 = SQL_TABLO(sql1, "PERSONEL", True, True, True)

        sql1 = ""
        ' dt8 lists expenses whose a_tarih plus a_saat falls in the window. The inner joins drop
        ' expenses without a matching cari or kasa row, and neither the branch nor the a_mali
        ' filter applies.
        sql1 = "SELECT     Men_Gider.a_tarih, Cari.a_adi, Kasa.a_adi AS a_kasa, Men_Gider.a_tutar, Men_Gider.a_aciklama"
        sql1 = sql1 & " FROM " & KUL.tfrm & "men_gider AS Men_Gider INNER JOIN"
        sql1 = sql1 & " " & KUL.tfrm & "cari AS Cari ON Men_Gider.a_cid = Cari.a_id INNER JOIN"
        sql1 = sql1 & " " & KUL.tfrm & "kasa AS Kasa ON Men_Gider.a_kasa_id = Kasa.a_id"
        sql1 = sql1 & " WHERE (Men_Gider.a_tarih + Men_Gider.a_saat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"

        dt8 = SQL_TABLO(sql1, "GIDER", True, True, True)


        sql1 = ""
        ' The dt9 batch first fills @Tablo with one numbered row per stock group combination and
        ' a_yer, holding summed quantity. Its loop then stores in adssay the number of distinct
        ' a_master_id values for that row's combination. Afterwards it sets topadssay per a_yer
        ' for the two named values, and the batch returns @Tablo.
        sql1 &= " DECLARE @Tablo Table"
        sql1 &= " (a_satno int ,a_grup1 nvarchar(Max), a_grup2 nvarchar(Max), a_grup3 nvarchar(Max), a_grup4 nvarchar(Max), a_grup5 nvarchar(Max),"
        sql1 &= "  a_grup6 nvarchar(Max), a_topmik float, a_yer nvarchar(Max),adssay int,topadssay int )"
        sql1 &= "  DECLARE @Tablo2 Table"
        sql1 &= "  (a_master_id int)"
        sql1 &= " "
        sql1 &= "  INSERT INTO @Tablo"
        sql1 &= " (a_satno, a_grup1 , a_grup2 , a_grup3 , a_grup4 , a_grup5 , a_grup6 , a_topmik , a_yer, adssay,topadssay )"
        sql1 &= " SELECT   ROW_NUMBER() OVER(ORDER BY Stok.a_grup1) as satno,  Stok.a_grup1, Stok.a_grup2, Stok.a_grup3, Stok.a_grup4, "
        sql1 &= " Stok.a_grup5, Stok.a_grup6, SUM(AdsKapat.a_mik) AS a_topmik, AdsKapat.a_yer , 0 as adssay , 0 topadssay"
        sql1 &= " FROM         tbl_001_men_adskapat AS AdsKapat INNER JOIN"
        sql1 &= "                       tbl_001_stok AS Stok ON AdsKapat.a_sid = Stok.a_id"
        sql1 &= " WHERE     (AdsKapat.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If malidurum = True Then sql1 &= " AND (AdsKapat.a_mali=1)"

        sql1 &= " GROUP BY Stok.a_grup1, Stok.a_grup2, Stok.a_grup3, Stok.a_grup4, Stok.a_grup5, Stok.a_grup6, AdsKapat.a_yer"
        sql1 &= " Order By Stok.a_grup1"
        sql1 &= " "
        sql1 &= " DECLARE @X int"
        sql1 &= " DECLARE @Y int"
        sql1 &= " DECLARE @Say int"
        sql1 &= " DECLARE @Grup1 nvarchar(Max)"
        sql1 &= " DECLARE @Grup2 nvarchar(Max)"
        sql1 &= " DECLARE @Grup3 nvarchar(Max)"
        sql1 &= " DECLARE @Grup4 nvarchar(Max)"
        sql1 &= " DECLARE @Grup5 nvarchar(Max)"
        sql1 &= " DECLARE @Grup6 nvarchar(Max)"
        sql1 &= " DECLARE @Yer nvarchar(Max)"
        sql1 &= " SET @X =1"
        sql1 &= " "
        ' @Y takes the a_satno of the last row this SELECT reads, which becomes the loop's upper
        ' bound. If @Tablo is empty, @Y stays NULL, the WHILE test is not true, and the loop body
        ' never runs.
        sql1 &= " SELECT @Y = a_satno FROM @Tablo 	 "
        sql1 &= "  WHILE  @X < @Y +1 "
        sql1 &= " 			BEGIN  "
        sql1 &= " 			SET @Say=0"
        sql1 &= " 			SELECT @Grup1 = a_grup1 FROM @Tablo WHERE a_satno= @X"
        sql1 &= " 			SELECT @Grup2 = a_grup2 FROM @Tablo WHERE a_satno= @X	"
        sql1 &= " 			SELECT @Grup3 = a_grup3 FROM @Tablo 	WHERE a_satno= @X"
        sql1 &= " 			SELECT @Grup4 = a_grup4 FROM @Tablo 	WHERE a_satno= @X"
        sql1 &= " 			SELECT @Grup5 = a_grup5 FROM @Tablo 	WHERE a_satno= @X"
        sql1 &= " 			SELECT @Grup6 = a_grup6 FROM @Tablo 	WHERE a_satno= @X"
        sql1 &= " 			SELECT @Yer = a_yer FROM @Tablo 	WHERE a_satno= @X"
        sql1 &= " "
        sql1 &= " 				INSERT INTO @Tablo2 (a_master_id)"
        sql1 &= " 				SELECT DISTINCT  a_master_id FROM tbl_001_men_adskapat AS AdsKapat INNER JOIN"
        sql1 &= "                 tbl_001_stok AS Stok ON AdsKapat.a_sid = Stok.a_id"
        sql1 &= " 			   WHERE     (AdsKapat.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If malidurum = True Then sql1 &= " AND (AdsKapat.a_mali=1)"

        ' These are plain equality tests, so a combination with a NULL group or a_yer matches no
        ' rows and its adssay stays 0.
        sql1 &= " 			   And  Stok.a_grup1=@Grup1 AND Stok.a_grup2=@Grup2 AND Stok.a_grup3=@Grup3 AND "
        sql1 &= " 			   Stok.a_grup4=@Grup4 AND Stok.a_grup5=@Grup5  AND Stok.a_grup6=@Grup6  AND AdsKapat.a_yer=@YER"
        sql1 &= " "
        sql1 &= " 			   SELECT @Say = COUNT(*) FROM @Tablo2"
        sql1 &= " "
        ' Emptying @Tablo2 at the end of each pass keeps the next COUNT limited to the next row's
        ' bills, instead of accumulating across rows.
        sql1 &= " 			   DELETE FROM @Tablo2"
        sql1 &= " "
        sql1 &= " 			   UPDATE @Tablo"
        sql1 &= " 			   SET"
        sql1 &= " 			   adssay = @Say"
        sql1 &= " 			   WHERE a_satno=@X"
        sql1 &= " 			   SET @X = @X+1"
        sql1 &= " 			END "
        ' After the loop @Tablo2 is already empty. This count takes distinct bills across all
        ' groups for 'Masa Adisyon' and writes the same total into every row with that a_yer.
        sql1 &= " 			SET @Say=0"
        sql1 &= " 				INSERT INTO @Tablo2 (a_master_id)"
        sql1 &= " 				SELECT DISTINCT  a_master_id FROM tbl_001_men_adskapat AS AdsKapat INNER JOIN"
        sql1 &= "                 tbl_001_stok AS Stok ON AdsKapat.a_sid = Stok.a_id"
        sql1 &= " 			   WHERE     (AdsKapat.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If malidurum = True Then sql1 &= " AND (AdsKapat.a_mali=1)"

        sql1 &= " 			    AND  AdsKapat.a_yer='Masa Adisyon'"
        sql1 &= " "
        sql1 &= " 			   SELECT @Say = COUNT(*) FROM @Tablo2"
        sql1 &= " 			   UPDATE @Tablo"
        sql1 &= " 			   SET"
        sql1 &= " 			   topadssay = @Say"
        sql1 &= " 			   WHERE a_yer='Masa Adisyon'"
        sql1 &= " 			    SET @Say=0 "
        ' @Tablo2 must be cleared here, or the 'Paket Adisyon' count would include the 'Masa
        ' Adisyon' bills inserted above.
        sql1 &= " 			 DELETE FROM @Tablo2"
        sql1 &= " 				INSERT INTO @Tablo2 (a_master_id)"
        sql1 &= " 				SELECT DISTINCT  a_master_id FROM tbl_001_men_adskapat AS AdsKapat INNER JOIN"
        sql1 &= "                 tbl_001_stok AS Stok ON AdsKapat.a_sid = Stok.a_id"
        sql1 &= " 			   WHERE     (AdsKapat.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If malidurum = True Then sql1 &= " AND (AdsKapat.a_mali=1)"

        sql1 &= " 			   AND AdsKapat.a_yer='Paket Adisyon'"
        sql1 &= " "
        sql1 &= " 			   SELECT @Say = COUNT(*) FROM @Tablo2"
        sql1 &= " 			   UPDATE @Tablo"
        sql1 &= " 			   SET"
        sql1 &= " 			   topadssay = @Say"
        sql1 &= " 			   WHERE a_yer='Paket Adisyon'"
        sql1 &= " SELECT * FROm @Tablo"
        ' The batch is written with the literal tbl_001_ prefix, and this swaps it for KUL.tfrm so
        ' it targets the same tables as the other queries.
        sql1 = sql1.Replace("tbl_001_", KUL.tfrm)
        sql1 = sql1.Replace("tbl_001_01_", KUL.tper)

        dt9 = SQL_TABLO(sql1, "GIDER", True, True, True)

        sql1 = ""
        ' dt14 totals quantity per item for lines with a_satdurum 1 or 2. Because status is part
        ' of the grouping, an item with both statuses appears twice.
        sql1 = "SELECT " & KUL.tfrm & "men_adskapat.a_satdurum," & KUL.tfrm & "men_adskapat.a_sid, stok.a_kod, stok.a_adi, SUM(" & KUL.tfrm & "men_adskapat.a_mik) AS top_mik"
        sql1 = sql1 & " FROM " & KUL.tfrm & "men_adskapat INNER JOIN"
        sql1 = sql1 & " " & KUL.tfrm & "stok AS stok ON " & KUL.tfrm & "men_adskapat.a_sid = stok.a_id"
        sql1 = sql1 & " WHERE (" & KUL.tfrm & "men_adskapat.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If isubid <> 0 Then sql1 = sql1 & " AND (" & KUL.tfrm & "men_adskapat.a_subeid = " & isubid & ")"
        If malidurum = True Then sql1 = sql1 & " AND (" & KUL.tfrm & "men_adskapat.a_mali=1)"
        sql1 = sql1 & " AND  (" & KUL.tfrm & "men_adskapat.a_satdurum IN(1,2))"
        sql1 = sql1 & " GROUP BY " & KUL.tfrm & "men_adskapat.a_sid, stok.a_kod, stok.a_adi, " & KUL.tfrm & "men_adskapat.a_satdurum"
        sql1 = sql1 & " ORDER BY SUM(" & KUL.tfrm & "men_adskapat.a_mik) DESC"
        dt14 = SQL_TABLO(sql1, "SATIS", True, True, True)

        sql1 = ""
        ' dt15 returns ungrouped line detail for a_satdurum 0 bills of type 10 or 70 whose id is
        ' absent from faturakapat in the whole-day date range. It is the complement of the dt10
        ' subquery test.
        sql1 = "SELECT ADSKPT.a_satdurum,ADSKPT.a_sid, stok.a_kod, stok.a_adi,SHM.a_tuttop,"
        sql1 = sql1 & "  ADSKPT.a_mik, Cari.a_adi AS a_cari_adi, ADSKPT.a_tut AS StokSatisFiyat, SHM.a_isktop, SHM.a_kdvtop "
        sql1 = sql1 & " FROM " & KUL.tfrm & "men_adskapat AS ADSKPT INNER JOIN"
        sql1 = sql1 & " " & KUL.tper & "stkhmas AS SHM ON ADSKPT.a_fattur = SHM.a_tur AND ADSKPT.a_fatid = SHM.a_id INNER JOIN " & vbNewLine
        sql1 = sql1 & " " & KUL.tfrm & "stok AS stok ON ADSKPT.a_sid = stok.a_id INNER JOIN"
        sql1 = sql1 & " " & KUL.tfrm & "cari AS Cari ON SHM.a_cari_id = Cari.a_id"

        sql1 = sql1 & " WHERE (ADSKPT.a_ksaat BETWEEN '" & Tari1 & "' AND '" & Tari2 & "')"
        If isubid <> 0 Then sql1 = sql1 & " AND (ADSKPT.a_subeid = " & isubid & ")"
        If malidurum = True Then sql1 = sql1 & " AND (ADSKPT.a_mali=1)"
        sql1 = sql1 & " AND ( ADSKPT.a_fattur IN(10,70) AND ADSKPT.a_satdurum = 0  AND ADSKPT.a_fatid NOT IN ( (SELECT a_fid  FROM " & KUL.tper & "faturakapat WHERE a_tarih BETWEEN '" & SqlMetin(TTAR.TR2UK(TbTarih1.TextBox1.Text)) & "' AND '" & SqlMetin(TTAR.TR2UK(Tbtextbox2.TextBox1.Text)) & "')))"
        dt15 = SQL_TABLO(sql1, "SATIS", True, True, True)

        'rapor gönder
        Dim FR As New FR_Goster
        ' The tables go into the viewer slots in the order dt1, dt6, dt10, dt11, dt4, dt3, dt5,
        ' dt7, dt8, dt9, dt14, dt15, not in their numeric order. Changing a query means keeping it
        ' in its slot.
        FR.R_TUR = "DATA11"
        FR.R_DOSYA = "res_resgunsonu.frx"
        FR.R_VERI = dt1

        FR.R_VERI1 = dt6
        FR.R_VERI2 = dt10
        FR.R_VERI3 = dt11
        FR.R_VERI4 = dt4
        FR.R_VERI5 = dt3
        FR.R_VERI6 = dt5
        FR.R_VERI7 = dt7
        FR.R_VERI8 = dt8

        FR.R_VERI9 = dt9
        FR.R_VERI10 = dt14
        FR.R_VERI11 = dt15

        FR.R_SQL = ""
        FR.AutoSize = True
        ' The viewer opens as a child of the main form, and Show returns at once, so this form
        ' stays usable while the report is open.
        FR.MdiParent = Genel.F_Ana
        FR.Show() 'Modal yok



        FARE(Me, 0)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Items holds CBLBidad objects, so the selected item is assigned straight to aa. Each
        ' change replaces the branch the next report will use.
        aa = ComboBox1.Items(ComboBox1.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing, and otherwise doubles each single quote so the value
    ''' stays inside a quoted SQL literal. For example, a'b becomes a''b.
    ''' </summary>
    Private Function SqlMetin(ByVal deger As String) As String
        If deger Is Nothing Then Return ""
        Return deger.Replace("'", "''")
    End Function

End Class
