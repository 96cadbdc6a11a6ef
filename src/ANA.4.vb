' Handles menu and button clicks for the main MDI form ANA. Most handlers create a child form, set
' its MdiParent to F_Ana or Me, and show it. The reporting handlers build SQL text with every
' table name prefixed by tfrm and load the results through SQL_TABLO. They then pass the
' DataTables to an FR_Goster viewer together with a .frx file name and an R_TUR mode, and all of
' these must be set before Show. Menu_Lisan relabels a menu tree through Sozlukde_Bul using the
' shared L_LISAN value.
Imports eyaz
Imports eyaz.eyazdll4
Imports eyaz.eyazdll4.KUL
Imports eyaz.eyazdll4.TTAR

Partial Public Class ANA
    Inherits System.Windows.Forms.Form

#Region "Raporlama"
    ''' <summary>
    ''' Lists every table joined to its location and branch. The LEFT OUTER JOINs keep tables that
    ''' have no adisyon rows; for those, a_tutar comes back NULL. Guest count is reported only when
    ''' a_durum is 'DOLU' and is 0 otherwise. The constant Adet of 1 lets the report count tables by
    ''' summing. Because a_not is in the GROUP BY, a table whose adisyon masters carry two different
    ''' notes yields two rows.
    ''' </summary>
    Private Sub A03_05_Click(sender As Object, e As EventArgs) Handles A03_05.Click
        Dim SQL As String = ""
        Dim Tablo As New DataTable
        SQL = "SELECT " & tfrm & "men_masayer.a_id, " & tfrm & "men_masayer.a_adi, " & tfrm & "men_masayer.a_sube, " & tfrm & "sube.a_adi AS Sube_Adi, " & tfrm & "men_masa.a_durum, 1 AS Adet, " & tfrm & "men_masa.a_kod, "
        SQL = SQL & " " & tfrm & "men_masa.a_adi AS Masa_Adi, " & tfrm & "men_masa.a_sandalye, " & tfrm & "men_masa.a_tur,CASE  " & tfrm & "men_masa.a_durum WHEN 'DOLU' THEN " & tfrm & "men_masa.a_kisisay ELSE 0 END AS a_kisisay"
        ' Date, time, user and company are stamped as literal columns on every row. Quotes are
        ' doubled so that a name like O'Brien becomes O''Brien and stays inside the N'...'
        ' literal.
        SQL = SQL & " , '" & TARIH() & "' As Tarih "
        SQL = SQL & " , '" & SAAT() & "' As Saat "
        SQL = SQL & " , N'" & Replace(ADI, "'", "''") & "' As Kullanici "
        SQL = SQL & " , N'" & Replace(FIRAD, "'", "''") & "' As Firma "
        SQL = SQL & " , SUM(" & tfrm & "men_adisyon.a_tut) AS a_tutar, " & tfrm & "men_adisyonmas.a_not"
        SQL = SQL & " FROM " & tfrm & "men_masayer INNER JOIN"
        SQL = SQL & " " & tfrm & "sube ON " & tfrm & "men_masayer.a_sube = " & tfrm & "sube.a_id INNER JOIN"
        SQL = SQL & " " & tfrm & "men_masa ON " & tfrm & "men_masayer.a_id = " & tfrm & "men_masa.a_yerid LEFT OUTER JOIN"
        SQL = SQL & " " & tfrm & "men_adisyon ON " & tfrm & "men_masa.a_id = " & tfrm & "men_adisyon.a_mid LEFT OUTER JOIN   "
        SQL = SQL & " " & tfrm & "men_adisyonmas ON " & tfrm & "men_adisyonmas.a_id = " & tfrm & "men_adisyon.a_master_id"
        SQL = SQL & " GROUP BY " & tfrm & "men_masayer.a_id," & tfrm & "men_masayer.a_adi, " & tfrm & "men_masayer.a_sube, " & tfrm & "sube.a_adi, " & tfrm & "men_masa.a_durum, "
        SQL = SQL & " " & tfrm & "men_masa.a_kod, " & tfrm & "men_masa.a_adi, " & tfrm & "men_masa.a_sandalye, " & tfrm & "men_masa.a_tur, " & tfrm & "men_masa.a_kisisay, " & tfrm & "men_adisyonmas.a_not"
        Tablo = SQL_TABLO(SQL, "VERI", True, True, True)
        Dim RFR As New FR_Goster
        RFR.R_TUR = "DATA"
        RFR.R_DOSYA = "res_masa.frx"
        RFR.R_VERI = Tablo
        RFR.R_SQL = ""
        ' This viewer is parented to F_Ana, while the day-end reports below use Me.
        RFR.MdiParent = F_Ana
        RFR.Show()
        Call FARE(Me, 0)
    End Sub

    Private Sub RestorantGünSonuRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A03_06.Click
        Dim FR As New Rapor_restorant
        FR.MdiParent = Me
        FR.Show()
    End Sub

    Private Sub İşletmeGünSonuRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A03_07.Click
        Dim FR As New Rapor_isletme
        FR.MdiParent = Me
        FR.Show()
    End Sub

    Private Sub A03_08_01_Click(sender As Object, e As EventArgs) Handles A03_08_01.Click
        Dim SQL As String = ""
        Dim Tablo As New DataTable
        Dim Tablo1 As New DataTable

        ' Net revenue per table is the sum of a_tut minus a_isktutar. For example, closed rows
        ' (100, 10) and (50, 0) give 90 + 50 = 140. The INNER JOINs leave out tables with no
        ' men_adskapat rows, and rows are sorted by revenue, highest first.
        SQL = "SELECT " & tfrm & "men_masa.a_kod, " & tfrm & "men_masa.a_adi, SUM(" & tfrm & "men_adskapat.a_tut - " & tfrm & "men_adskapat.a_isktutar) AS TOP_TUT, " & tfrm & "sube.a_adi AS Subesi, " & tfrm & "men_masayer.a_adi AS Yeri"
        SQL = SQL & " , '" & TARIH() & "' As Tarih "
        SQL = SQL & " , '" & SAAT() & "' As Saat "
        SQL = SQL & " , N'" & Replace(ADI, "'", "''") & "' As Kullanici "
        SQL = SQL & " , N'" & Replace(FIRAD, "'", "''") & "' As Firma "
        SQL = SQL & " FROM " & tfrm & "men_adskapat INNER JOIN"
        SQL = SQL & " " & tfrm & "men_masa ON " & tfrm & "men_adskapat.a_mid = " & tfrm & "men_masa.a_id INNER JOIN"
        SQL = SQL & " " & tfrm & "sube ON " & tfrm & "men_masa.a_sube = " & tfrm & "sube.a_id INNER JOIN"
        SQL = SQL & " " & tfrm & "men_masayer ON " & tfrm & "men_masa.a_yerid = " & tfrm & "men_masayer.a_id"
        SQL = SQL & " GROUP BY " & tfrm & "men_masa.a_kod, " & tfrm & "men_masa.a_adi, " & tfrm & "sube.a_adi, " & tfrm & "men_masayer.a_adi"
        SQL = SQL & " ORDER BY SUM(" & tfrm & "men_adskapat.a_tut - " & tfrm & "men_adskapat.a_isktutar) DESC"
        Tablo = SQL_TABLO(SQL, "VERI", True, True, True)

        ' This repeats the query above with TOP 20, so Tablo1 holds the first 20 rows of the same
        ' ordering. Rows tied at twentieth place may be cut in no fixed order.
        SQL = "SELECT TOP 20 " & tfrm & "men_masa.a_kod, " & tfrm & "men_masa.a_adi, SUM(" & tfrm & "men_adskapat.a_tut - " & tfrm & "men_adskapat.a_isktutar) AS TOP_TUT, " & tfrm & "sube.a_adi AS Subesi, " & tfrm & "men_masayer.a_adi AS Yeri"
        SQL = SQL & " , '" & TARIH() & "' As Tarih "
        SQL = SQL & " , '" & SAAT() & "' As Saat "
        SQL = SQL & " , N'" & Replace(ADI, "'", "''") & "' As Kullanici "
        SQL = SQL & " , N'" & Replace(FIRAD, "'", "''") & "' As Firma "
        SQL = SQL & " FROM " & tfrm & "men_adskapat INNER JOIN"
        SQL = SQL & " " & tfrm & "men_masa ON " & tfrm & "men_adskapat.a_mid = " & tfrm & "men_masa.a_id INNER JOIN"
        SQL = SQL & " " & tfrm & "sube ON " & tfrm & "men_masa.a_sube = " & tfrm & "sube.a_id INNER JOIN"
        SQL = SQL & " " & tfrm & "men_masayer ON " & tfrm & "men_masa.a_yerid = " & tfrm & "men_masayer.a_id"
        SQL = SQL & " GROUP BY " & tfrm & "men_masa.a_kod, " & tfrm & "men_masa.a_adi, " & tfrm & "sube.a_adi, " & tfrm & "men_masayer.a_adi"
        SQL = SQL & " ORDER BY SUM(" & tfrm & "men_adskapat.a_tut - " & tfrm & "men_adskapat.a_isktutar) DESC"
        Tablo1 = SQL_TABLO(SQL, "VERI", True, True, True)

        Dim RFR As New FR_Goster
        ' "DATA1" mode gives the report two sources: the full list in R_VERI and the top 20 in
        ' R_VERI1.
        RFR.R_TUR = "DATA1"
        RFR.R_DOSYA = "res_mastut.frx"
        RFR.R_VERI = Tablo
        RFR.R_VERI1 = Tablo1
        RFR.R_SQL = ""
        RFR.MdiParent = F_Ana
        RFR.Show()
        Call FARE(Me, 0)
    End Sub

    Private Sub A03_08_02_Click(sender As Object, e As EventArgs) Handles A03_08_02.Click
        Dim SQL As String = ""
        Dim Tablo As New DataTable
        Dim Tablo1 As New DataTable
        Dim A_NULL As New DataTable
        Dim I As Integer = 0

        SQL = ""
        ' Loads every table with a placeholder Adet of 0, which the loop below overwrites.
        SQL = "SELECT " & tfrm & "men_masa.a_id, " & tfrm & "men_masa.a_kod, " & tfrm & "men_masa.a_adi, " & tfrm & "sube.a_adi AS Subesi, " & tfrm & "men_masayer.a_adi AS Yeri, 0 AS Adet"
        SQL = SQL & " FROM " & tfrm & "men_masa INNER JOIN"
        SQL = SQL & " " & tfrm & "sube ON " & tfrm & "men_masa.a_sube = " & tfrm & "sube.a_id INNER JOIN"
        SQL = SQL & " " & tfrm & "men_masayer ON " & tfrm & "men_masa.a_yerid = " & tfrm & "men_masayer.a_id"
        Tablo = SQL_TABLO(SQL, "VERI", True, True, True)
        ' Runs one query per table. Grouping by a_adid makes the row count equal the number of
        ' distinct a_adid values; for example, closed rows with a_adid 5, 5 and 7 give Adet 2. If
        ' there are no tables, the loop body never runs.
        For I = 0 To Tablo.Rows.Count - 1
            SQL = "Select a_adid"
            SQL = SQL & " FROM " & tfrm & "men_adskapat "
            SQL = SQL & " WHERE(a_mid = " & NULN(Tablo, I, "a_id") & ")"
            SQL = SQL & " GROUP BY a_adid"
            A_NULL = SQL_TABLO(SQL, "VERI", True, True, True)
            Tablo.Rows(I).Item("Adet") = A_NULL.Rows.Count
        Next
        Dim RFR As New FR_Goster
        RFR.R_TUR = "DATA"
        RFR.R_DOSYA = "res_masadet.frx"
        RFR.R_VERI = Tablo
        RFR.R_SQL = ""
        RFR.MdiParent = F_Ana
        RFR.Show()
        Call FARE(Me, 0)
    End Sub

    Private Sub A02_12_Click(sender As Object, e As EventArgs) Handles A02_12.Click
        ' The shift check applies only when Vardiya_Kullanim is set. If Vardiya_Kontrol fails, a
        ' message is shown and the form is never opened.
        If Vardiya_Kullanim Then
            If Vardiya_Kontrol() = False Then
                eyaz.eyazdll4.MKUTU("Vardiya Kaydınız Bulunamadı" & vbNewLine & "Sistem Yöneticinize Başvurun", "T", "Uyarı")
                Exit Sub
            End If
        End If
        Dim FR As New Cari_Tahsilat
        ' No MdiParent is set, so Cari_Tahsilat opens as a separate top-level window.
        FR.Show()
    End Sub

    Private Sub A03_09_Click(sender As Object, e As EventArgs) Handles A03_09.Click
        Dim FR As New Rapor_Tah_Sat
        FR.MdiParent = Me
        FR.Show()
    End Sub

    ''' <summary>
    ''' Copies ADI into Label6 on every tick, so the label follows any later change to ADI.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Label6.Text = ADI
    End Sub

    Private Sub A01_19_Click(sender As Object, e As EventArgs) Handles A01_19.Click
        Dim FR As New Kuver
        FR.MdiParent = F_Ana
        FR.Show()
    End Sub
#End Region

    Private Sub A04_13_Click(sender As Object, e As EventArgs) Handles A04_13.Click
        Dim FR As New FIS_DIZ
        FR.MdiParent = F_Ana
        FR.Show()
    End Sub

    Private Sub A04_14_Click(sender As Object, e As EventArgs) Handles A04_14.Click
        Dim fr As New A_SOZLUK
        fr.MdiParent = F_Ana
        fr.Show()
    End Sub

    ''' <summary>
    ''' Replaces each item's Text with Sozlukde_Bul(Text, L_LISAN), starting with the items of
    ''' XMenu. It then descends through DropDownItems up to five levels below them; anything deeper
    ''' keeps its text. Nested items are typed as Object, so Text and DropDownItems are reached
    ''' through late binding. A level is entered only when its parent is a ToolStripMenuItem.
    ''' </summary>
    Sub Menu_Lisan(XMenu As ToolStripItemCollection)
        For Each Item As ToolStripMenuItem In XMenu
            Item.Text = Sozlukde_Bul(Item.Text, L_LISAN)
            If TypeOf Item Is ToolStripMenuItem Then
                For Each BItem As Object In Item.DropDownItems
                    BItem.Text = Sozlukde_Bul(BItem.Text, L_LISAN)
                    If TypeOf BItem Is ToolStripMenuItem Then
                        For Each BBItem As Object In BItem.DropDownItems
                            BBItem.Text = Sozlukde_Bul(BBItem.Text, L_LISAN)
                            If TypeOf BBItem Is ToolStripMenuItem Then
                                For Each BBBItem As Object In BBItem.DropDownItems
                                    BBBItem.Text = Sozlukde_Bul(BBBItem.Text, L_LISAN)
                                    If TypeOf BBBItem Is ToolStripMenuItem Then
                                        For Each BBBBItem As Object In BBBItem.DropDownItems
                                            BBBBItem.Text = Sozlukde_Bul(BBBBItem.Text, L_LISAN)
                                            If TypeOf BBBBItem Is ToolStripMenuItem Then
                                                For Each BBBBBItem As Object In BBBBItem.DropDownItems
                                                    BBBBBItem.Text = Sozlukde_Bul(BBBBBItem.Text, L_LISAN)
                                                Next
                                            End If
                                        Next
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub A02_13_Click(sender As Object, e As EventArgs) Handles A02_13.Click
        Dim SQL As String
        Dim Tablo As New DataTable
        SQL = ""
        ' Reads the a_otel setting from men_tanim. Room sales open only when the first row's
        ' a_otel equals 1; any other value shows a warning instead.
        SQL = "SELECT a_otel"
        SQL = SQL & " FROM " & KUL.tfrm & "men_tanim"
        Tablo = SQL_TABLO(SQL, "Dt", False, False, False)
        If NULN(Tablo, 0, "a_otel") = 1 Then
            Dim fr As New Satis_Oda
            fr.Show()
        Else
            eyaz.eyazdll4.MKUTU("Oda Adisyon Parametresi Hatalıdır", "T", "Uyarı")
        End If
    End Sub

    Private Sub A04_17_Click(sender As Object, e As EventArgs) Handles A04_17.Click
        Dim FR As New BELGE_KILIT
        FR.MdiParent = F_Ana
        FR.Show()
    End Sub

    Private Sub TelefonAramaKayıtlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TelefonAramaKayıtlarıToolStripMenuItem.Click
        Dim FR As New Rapor_Telefon
        FR.MdiParent = F_Ana
        FR.Show()
    End Sub

    Private Sub AdisyonListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdisyonListesiToolStripMenuItem.Click
        Dim FR As New Rapor_AdisyonMali
        FR.MdiParent = F_Ana
        FR.Show()
    End Sub

    Private Sub A03_02_04_Click(sender As Object, e As EventArgs) Handles A03_02_04.Click
        Dim FR As New Rapor_Silinen
        FR.MdiParent = F_Ana
        FR.Show()
    End Sub

    ''' <summary>
    ''' Opens the sales/collection reports on their fourth report, "04 - Masa Satış Ortalamaları".
    ''' </summary>
    Private Sub MasaSatışOrtalamasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MasaSatışOrtalamasıToolStripMenuItem.Click
        Dim FR As New Rapor_Tah_Sat
        FR.MdiParent = Me
        FR.Show()
        ' Set after Show, so the choice is applied once the form's Load has already run.
        FR.ComboBox1.SelectedIndex = 3
    End Sub

    Private Sub B_Oda_Click(sender As Object, e As EventArgs) Handles B_Oda.Click
        ' The button is gated by the same permission key as menu item A02_13 before it reuses that
        ' handler. Val turns a non-numeric KUL.KOD into 0.
        If Menu_Yetkisi_Varmi(Val(KUL.KOD), "A02_13") = False Then Exit Sub
        A02_13_Click(sender, e)
    End Sub

    Private Sub A04_15_Click(sender As Object, e As EventArgs) Handles A04_15.Click
        Dim FR As New SQL_HATA
        FR.MdiParent = F_Ana
        FR.Show()
    End Sub
End Class
