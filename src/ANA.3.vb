' Holds part of the MDI container form: menu and button handlers that open child forms, a
' maintenance routine that recomputes VAT, the menu-permission logic, program exit and two report
' handlers. The VAT routine rebuilds a_kdvtut for type-10 detail rows in stkhdet and stkcdet, then
' writes the per-document sums into stkhmas and stkcmas. For permissions, yetki_sifirla hides the
' menu first, then yetki_getir loads the user's rows from men_yetki_resto and asks YETKILI_MI
' about each menu item, whose Tag is the key compared with a_name. YETKILI_MI also consults the
' shared YET.tablo, and Menu_Yetkisi_Varmi performs a single check that the shortcut buttons use.
' Table names are built from the prefixes KUL.tper and KUL.tfrm, and the report handlers pass
' their DataTables to FR_Goster.
Imports System.Runtime.InteropServices
Imports eyaz.eyazdll4
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Media
Imports System.Net.Sockets

Partial Public Class ANA
    Inherits System.Windows.Forms.Form

#Region "YETKİ KONTROL"

#End Region

    ''' <summary>
    ''' Recomputes a_kdvtut for every type-10 line, first in stkhdet and then in stkcdet, and only
    ''' afterwards sums those values into the header tables. The summing queries read the freshly
    ''' written a_kdvtut, so the detail loops must stay ahead of them. Each line is handled on its
    ''' own, and nothing in this routine changes a_brmfiy, the discounts or a_isktut.
    ''' </summary>
    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles A04_08.Click
        ' TOPLAM KDV''LERİ TEKRAR HESAPLA
        Dim SQL As String = ""
        Dim T As New DataTable
        Dim I As Int64 = 0
        Dim adet As Double = 0
        Dim fiyat As Double = 0
        Dim BRUT As Double = 0
        Dim KDVYUZ As Double = 0
        Dim kdvdahil As Double = 0
        Dim oran As Double = 0
        Dim KDVTUTARI As Double = 0
        Dim ISKONTO As Double = 0
        Dim ISK1 As Double = 0
        Dim ISK2 As Double = 0
        Dim ISK3 As Double = 0
        Dim ISK4 As Double = 0
        Dim ISK5 As Double = 0
        Dim otv As Double = 0
        Dim hesap_kurus As Double = 0
        Dim bedel As Double = 0
        Dim kdvsiz As Double = 0
        Dim otv_tutar As Double = 0
        Dim genel_ara_toplam As Double = 0
        Dim hesap As String = ""
        FARE(Me, 1)

        ' a_gc is selected here because it is part of the stkhdet update key below; the stkcdet
        ' query leaves it out because that key does not use it.
        SQL = "SELECT a_gc, a_tur, a_id, a_sira, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isk1, a_isk2, a_isk3, a_isk4, a_isk5, a_isktut, a_otv"
        SQL += " FROM " & KUL.tper & "stkhdet"
        SQL += " WHERE(a_tur = 10)"

        T = SQL_TABLO(SQL, "t", False, False, False)

        For I = 0 To T.Rows.Count - 1
            adet = NULD(T, I, "a_mik")
            fiyat = NULD(T, I, "a_brmfiy")
            KDVYUZ = NULD(T, I, "a_kdv")
            ISKONTO = NULD(T, I, "a_isk")
            ISK1 = NULD(T, I, "a_isk1")
            ISK2 = NULD(T, I, "a_isk2")
            ISK3 = NULD(T, I, "a_isk3")
            ISK4 = NULD(T, I, "a_isk4")
            ISK5 = NULD(T, I, "a_isk5")
            otv = NULD(T, I, "a_otv")
            ' a_brmfiy is treated as a VAT-inclusive unit price. For example, 118 at a_kdv 18
            ' gives oran 1.18 and a net fiyat of 100, and with a_mik 2 the net bedel is 200.
            oran = 1 + (KDVYUZ / 100)

            fiyat = fiyat / oran 'kdvsiz
            bedel = adet * fiyat 'kdvsiz

            ' Keeps the net amount before kurus is applied to it; this is later the VAT base,
            ' while the rounded bedel is the base for discounts and ÖTV.
            genel_ara_toplam = bedel

            bedel = kurus(bedel, 2)

            'İSKONTO DE GE İLK
            hesap_kurus = bedel / 100 * (ISKONTO)
            ' Discounts cascade: hesap_kurus holds the total discount so far, and each next rate
            ' applies to bedel minus that total. With bedel 200, a_isk 10 gives 20 and kdvsiz 180,
            ' then a_isk1 5 adds 9, making 29 and kdvsiz 171. Every step is passed through
            ' kurus(...,2).
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus
            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK1))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus 'kdvsiz
            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK2))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus 'kdvsiz

            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK3))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus 'kdvsiz
            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK4))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus 'kdvsiz
            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK5))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus

            'OTV vergisel düzeltme
            otv_tutar = ((bedel - hesap_kurus) / 100 * otv)
            ' ÖTV is taken on the amount left after all six discounts, for example (200 - 29) at 0
            ' % gives 0. It is then added to both bedel and the unrounded base.
            otv_tutar = kurus(otv_tutar, 2)
            bedel = bedel + otv_tutar
            '' DAĞITIM İÇİN KULLAN
            genel_ara_toplam += otv_tutar

            'KDVAYRISTIR
            kdvdahil = ((genel_ara_toplam - hesap_kurus) / 100 * KDVYUZ)
            'KDV KURUS DÜZELT
            kdvdahil = kurus(kdvdahil, 2)
            KDVTUTARI = bedel + kdvdahil - hesap_kurus

            ''kdv tutarını güncelle
            SQL = "UPDATE " & KUL.tper & "stkhdet"
            SQL += " SET "

            ' InvariantCulture writes the number with a period as the decimal separator whatever
            ' the current culture is, so the SQL literal stays valid.
            SQL += " a_kdvtut = " & Convert.ToString(kdvdahil, System.Globalization.CultureInfo.InvariantCulture) & ""

            SQL += " WHERE "
            ' A stkhdet line is keyed by a_gc, a_tur, a_id and a_sira. a_gc is a string, so its
            ' single quotes are doubled before it is put inside the literal.
            SQL += " a_gc   = '" & Replace(NULA(T, I, "a_gc"), "'", "''") & "' AND "
            SQL += " a_tur  = " & NULN(T, I, "a_tur") & " AND "
            SQL += " a_id   = " & NULN(T, I, "a_id") & " AND "
            SQL += " a_sira =   " & NULN(T, I, "a_sira")

            SQL_KOS(SQL)

        Next

        SQL = "SELECT a_tur, a_id, a_sira, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isk1, a_isk2, a_isk3, a_isk4, a_isk5, a_isktut, a_otv"
        SQL += " FROM " & KUL.tper & "stkcdet"
        SQL += " WHERE(a_tur = 10)"

        T = SQL_TABLO(SQL, "t", False, False, False)

        ' Repeats the stkhdet calculation step for step for stkcdet, so any change to the formula
        ' has to be made in both loops to keep the two tables consistent.
        For I = 0 To T.Rows.Count - 1
            adet = NULD(T, I, "a_mik")
            fiyat = NULD(T, I, "a_brmfiy")
            KDVYUZ = NULD(T, I, "a_kdv")
            ISKONTO = NULD(T, I, "a_isk")
            ISK1 = NULD(T, I, "a_isk1")
            ISK2 = NULD(T, I, "a_isk2")
            ISK3 = NULD(T, I, "a_isk3")
            ISK4 = NULD(T, I, "a_isk4")
            ISK5 = NULD(T, I, "a_isk5")
            otv = NULD(T, I, "a_otv")
            oran = 1 + (KDVYUZ / 100)

            fiyat = fiyat / oran 'kdvsiz
            bedel = adet * fiyat 'kdvsiz

            genel_ara_toplam = bedel

            bedel = kurus(bedel, 2)

            'İSKONTO DE GE İLK
            hesap_kurus = bedel / 100 * (ISKONTO)
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus
            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK1))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus 'kdvsiz
            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK2))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus 'kdvsiz

            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK3))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus 'kdvsiz
            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK4))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus 'kdvsiz
            hesap_kurus = hesap_kurus + (kdvsiz / 100 * (ISK5))
            hesap_kurus = kurus(hesap_kurus, 2)
            kdvsiz = bedel - hesap_kurus

            'OTV vergisel düzeltme
            otv_tutar = ((bedel - hesap_kurus) / 100 * otv)
            otv_tutar = kurus(otv_tutar, 2)
            bedel = bedel + otv_tutar
            '' DAĞITIM İÇİN KULLAN
            genel_ara_toplam += otv_tutar

            'KDVAYRISTIR
            kdvdahil = ((genel_ara_toplam - hesap_kurus) / 100 * KDVYUZ)
            'KDV KURUS DÜZELT
            kdvdahil = kurus(kdvdahil, 2)
            KDVTUTARI = bedel + kdvdahil - hesap_kurus

            ''kdv tutarını güncelle
            SQL = "UPDATE " & KUL.tper & "stkcdet"
            SQL += " SET "

            SQL += " a_kdvtut = " & Convert.ToString(kdvdahil, System.Globalization.CultureInfo.InvariantCulture) & ""

            SQL += " WHERE "
            ' The stkcdet key has no a_gc column, so a line is matched by a_tur, a_id and a_sira
            ' only.
            SQL += " a_tur  = " & NULN(T, I, "a_tur") & " AND "
            SQL += " a_id   = " & NULN(T, I, "a_id") & " AND "
            SQL += " a_sira = " & NULN(T, I, "a_sira")

            SQL_KOS(SQL)

        Next

        '''CARİ ANA TOPLAMLAR GÜNCELLE

        SQL = ""
        ' Sums a_kdvtut per document (a_tur, a_id), and HAVING keeps type 10. Header rows with no
        ' detail lines get no result row here and keep their old a_kdvtop.
        SQL = "SELECT a_tur, a_id, SUM(a_kdvtut) AS kdv"
        SQL += " FROM " & KUL.tper & "stkcdet"
        SQL += " GROUP BY a_tur, a_id"
        SQL += " HAVING(a_tur = 10)"

        T = SQL_TABLO(SQL, "t", False, False, False)

        For I = 0 To T.Rows.Count - 1

            SQL = "UPDATE " & KUL.tper & "stkcmas"
            SQL += " SET "

            SQL += " a_kdvtop = " & Convert.ToString(NULD(T, I, "kdv"), System.Globalization.CultureInfo.InvariantCulture) & " "

            SQL += " WHERE "
            SQL += " a_tur  = " & NULN(T, I, "a_tur") & " AND "
            SQL += " a_id   = " & NULN(T, I, "a_id") & ""

            SQL_KOS(SQL)

        Next
        SQL = ""
        SQL = "SELECT a_tur, a_id, SUM(a_kdvtut) AS kdv"
        SQL += " FROM " & KUL.tper & "stkhdet"
        SQL += " GROUP BY a_tur, a_id"
        SQL += " HAVING(a_tur = 10)"

        T = SQL_TABLO(SQL, "t", False, False, False)

        For I = 0 To T.Rows.Count - 1

            ' Same rollup for stkhdet into stkhmas, keyed by a_tur and a_id only.
            SQL = "UPDATE " & KUL.tper & "stkhmas"
            SQL += " SET "

            SQL += " a_kdvtop = " & Convert.ToString(NULD(T, I, "kdv"), System.Globalization.CultureInfo.InvariantCulture) & " "

            SQL += " WHERE "
            SQL += " a_tur  = " & NULN(T, I, "a_tur") & " AND "
            SQL += " a_id   = " & NULN(T, I, "a_id") & ""

            SQL_KOS(SQL)

        Next
        FARE(Me, 0)

        MKUTU("Bakım Tamamlandı", "T", "Bilgi")
    End Sub
    Private Sub PDATanımlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A04_10.Click
        ' Val turns a non-numeric KUL.KOD into 0, so only a user whose code reads as 1 passes this
        ' check.
        If Val(KUL.KOD) <> 1 Then
            MKUTU("Bu Menü Sadece Sistem Yönetici Kullanıcısı İçindir ID=1", "T", "Uyarı")
            Return
        End If
        Dim frm As New Tanim_Pda
        frm.MdiParent = Me
        frm.Show()

    End Sub

    Private Sub PSERVERTanımlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A04_11.Click
        ' Same administrator check as the PDA menu, written as If/Else rather than an early
        ' Return.
        If Val(KUL.KOD) <> 1 Then
            MKUTU("Bu Menü Sadece Sistem Yönetici Kullanıcısı İçindir ID=1", "T", "Uyarı")
        Else
            Dim F As New Tanim_PSERVER
            F.MdiParent = Me
            F.Show()
        End If


    End Sub

    Private Sub A04_12_Click(sender As Object, e As EventArgs) Handles A04_12.Click
        Dim FRM As New A_YETKI
        FRM.MdiParent = Me
        FRM.Show()
    End Sub

    Private Sub DepoTransferİstekFormuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A02_09.Click
        Dim FRM As New DEPISTEK
        FRM.MdiParent = Me
        FRM.Show()
    End Sub

    Private Sub DepoTransferİstekYönetimiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A02_10.Click
        Dim FRM As New DEPISTEK_ONAY
        FRM.MdiParent = Me
        FRM.Show()

    End Sub
    ''' <summary>
    ''' Hides every top-level menu item and its first level of dropdown items; deeper submenu levels
    ''' are not touched. Every top-level item must be a ToolStripMenuItem, or the For Each cast
    ''' throws.
    ''' </summary>
    Public Sub yetki_sifirla()
        Dim I As Integer = 0
        Dim Y As Integer = 0
        Dim adet As Integer = 0
        Dim M As Integer = 0
        ' GÖRÜNÜMÜ TÜM MENÜLER YASAKLI HALE GETİR
        For Each st As ToolStripMenuItem In Genel.F_Ana.MenuStrip1.Items
            st.Visible = False

            For I = 0 To st.DropDownItems.Count - 1
                st.DropDownItems(I).Visible = False
            Next

        Next

    End Sub
    Public Sub yetki_getir(kullanici As Int64)
        Dim I As Integer
        Dim kod As String
        Dim menutext As String
        Dim SQL As String
        Dim YT As New DataTable
        ' TABLOYU DÜZENLE
        SQL = ""
        SQL = "SELECT a_menukod, a_yetki, a_name"
        SQL += " FROM " & KUL.tfrm & "men_yetki_resto "
        SQL += " WHERE a_userid = " & kullanici & " "
        SQL += " ORDER BY a_menukod"
        ' Loads the rights rows for the given user. When none come back, YETKILI_MI grants every
        ' item, so a user without rows sees the whole menu.
        YT = SQL_TABLO(B_SQL, SQL, "T", False, False, False)

        ' MENÜLERİ KULLANICI YETKİSİNE GÖRE GÖSTER
        For Each st As ToolStripMenuItem In Genel.F_Ana.MenuStrip1.Items

            ' The Tag of a menu item is the code matched against a_name; its displayed text plays
            ' no part in the permission check.
            menutext = st.Tag

            If YETKILI_MI(YT, KUL.KOD, menutext) Then
                st.Visible = True
            Else
                st.Visible = False
            End If

            ' The item text is replaced by its entry in the L_LISAN dictionary on every call,
            ' before the shortcut-button comparisons below run.
            st.Text = Sozlukde_Bul(st.Text.ToString, L_LISAN)

            For I = 0 To st.DropDownItems.Count - 1
                kod = st.DropDownItems(I).Tag
                '''LİSANA GÖRE DİLİ HİZALA
                st.DropDownItems(I).Text = Sozlukde_Bul(st.DropDownItems(I).Text, L_LISAN)
                If YETKILI_MI(YT, KUL.KOD, kod) Then
                    st.DropDownItems(I).Visible = True
                    ' Each shortcut button follows the visibility of its menu item. The text
                    ' compared here is the text after this loop step replaces it with its
                    ' translation.
                    If st.DropDownItems(I).Text = XL_PaketAdisyon Then B_Paket.Visible = True
                    If st.DropDownItems(I).Text = XL_HizliAdisyon Then B_Hizli.Visible = True
                    If st.DropDownItems(I).Text = Sozlukde_Bul("Adisyon Penceresi", L_LISAN) Then B_Masa.Visible = True
                    If st.DropDownItems(I).Text = Sozlukde_Bul("Masa Yerleşim Haritası", L_LISAN) Then B_Yerles.Visible = True
                    If st.DropDownItems(I).Text = Sozlukde_Bul("Sipariş Takibi", L_LISAN) Then B_Siptakip.Visible = True
                Else
                    st.DropDownItems(I).Visible = False
                    If st.DropDownItems(I).Text = XL_PaketAdisyon Then B_Paket.Visible = False
                    If st.DropDownItems(I).Text = XL_HizliAdisyon Then B_Hizli.Visible = False
                    If st.DropDownItems(I).Text = Sozlukde_Bul("Adisyon Penceresi", L_LISAN) Then B_Masa.Visible = False
                    If st.DropDownItems(I).Text = Sozlukde_Bul("Masa Yerleşim Haritası", L_LISAN) Then B_Yerles.Visible = False
                    If st.DropDownItems(I).Text = Sozlukde_Bul("Sipariş Takibi", L_LISAN) Then B_Siptakip.Visible = False
                    ' B_Oda appears only in this hiding branch, so this loop never makes it
                    ' visible.
                    If st.DropDownItems(I).Text = Sozlukde_Bul("Oda Adisyon", L_LISAN) Then B_Oda.Visible = False
                End If
            Next

        Next



    End Sub
    ''' <summary>
    ''' This returns True when the first row found for this user and a_name has a_yetki "E", or when
    ''' the user has no rights rows at all.
    ''' </summary>
    Public Function Menu_Yetkisi_Varmi(U_ID As Int64, M_KOD As String) As Boolean
        Dim YT As New DataTable
        Dim SQL As String = ""
        SQL = ""
        SQL = "SELECT a_menukod, a_yetki, a_name"
        SQL += " FROM " & KUL.tfrm & "men_yetki_resto "
        ' The menu code is matched by a_name as an N'' Unicode literal with its single quotes
        ' doubled; a_menukod takes no part in the filter.
        SQL += " WHERE a_userid = " & U_ID & " AND a_name = N'" & Replace(M_KOD, "'", "''") & "'"
        SQL += " ORDER BY a_menukod"
        YT = SQL_TABLO(B_SQL, SQL, "T", False, False, False)
        ' As for the menus (YETKILI_MI): a user with no rights rows at all may use everything.
        If YT.Rows.Count = 0 AndAlso SQL_TABLO("SELECT a_name FROM " & KUL.tfrm & "men_yetki_resto WHERE a_userid = @id", New Dictionary(Of String, Object) From {{"@id", U_ID}}).Rows.Count = 0 Then Return True
        If NULA(YT, 0, "a_yetki") = "E" Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Grants access when DT is empty. Otherwise the first DT row whose trimmed a_name equals
    ''' menu_kod and whose a_yetki is "E" decides the result, and YET.tablo must also hold a row
    ''' with that name and a_yetki "E". Both tables have to agree; a matching row in DT without "E"
    ''' is skipped, and the search goes on.
    ''' </summary>
    Public Function YETKILI_MI(ByRef DT As DataTable, kullanici As Int64, menu_kod As String) As Boolean
        Dim KAYIT As Int64
        Dim Y As Int64
        YETKILI_MI = False



        'TABLODA YETKİ KAYDI YOK İSE ERİŞİM SERBEST
        If DT.Rows.Count = 0 Then
            YETKILI_MI = True
        Else
            'TABLODA YETKİ KAYDI VAR İSE ERİŞİM BELİRTİLEN TABLODA KONTROL EDİLECEK
            For Y = 0 To DT.Rows.Count - 1
                If Trim(NULA(DT, Y, "a_name")) = Trim(menu_kod) Then
                    ' KULLANICI İÇİN MENÜ KODUNU BUL
                    If NULA(DT, Y, "a_yetki") = "E" Then
                        ' İZNİ OLAN MENÜ KODU VARMI YETKİ TABLOSUNDA KONTROL ET
                        For KAYIT = 0 To YET.tablo.Rows.Count - 1
                            If Trim(NULA(YET.tablo, KAYIT, "a_name")) = Trim(menu_kod) Then
                                ' YETKİSİ OLUP OLMADIĞI KONTROL ÇOK YÖNLÜ
                                If NULA(YET.tablo, KAYIT, "a_yetki") = "E" Then
                                    YETKILI_MI = True
                                    Exit For
                                End If
                            End If
                        Next
                        ' Leaves the outer loop after the first matching "E" row, whether or not
                        ' YET.tablo granted access, so later duplicate rows for the same code are
                        ' never consulted.
                        Exit For
                    End If
                End If
            Next
        End If
    End Function
#Region "KULLANICI ÇIKIIŞ"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles B_Kapat.Click

        ' Only the XL_Evet answer exits the program; any other answer returns without doing
        ' anything.
        If MKUTU("Programdan Çıkmak İstiyor musunuz ?", "HE", "Uyarı") = XL_Evet Then
            Me.Tag = "ÇIK"
            Try
                ' Errors while disposing the phone capture object are swallowed so that the exit
                ' always continues to End, which stops the process at once.
                callid.TEL_YAKALA.Dispose()
            Catch ex As Exception

            End Try
            End
        Else
            Exit Sub
        End If


    End Sub

    Private Sub ToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles A01_16.Click


        Dim F As New Smenu
        F.WindowState = FormWindowState.Normal
        F.MdiParent = Me
        F.Show()
        F.WindowState = FormWindowState.Maximized
        F.Refresh()

    End Sub

#End Region

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles B_Siptakip.Click

        ' The shortcut button checks the A02_11 right directly, while the A02_11 menu handler
        ' below opens the form with no check, since yetki_getir already decides whether that item
        ' is visible.
        If Not Menu_Yetkisi_Varmi(Val(KUL.KOD), "A02_11") Then
            Return
        End If
        ' SIPARIS_1 gets no MdiParent here, so it opens as a separate top-level window rather than
        ' a child of this form.
        Dim F As New SIPARIS_1
        F.WindowState = FormWindowState.Normal
        F.Show()
        F.WindowState = FormWindowState.Maximized
        F.Refresh()

    End Sub

    Private Sub A02_11_Click(sender As Object, e As EventArgs) Handles A02_11.Click
        Dim F As New SIPARIS_1
        F.WindowState = FormWindowState.Normal
        F.Show()
        F.WindowState = FormWindowState.Maximized
        F.Refresh()
    End Sub


    Private Sub TestToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim F As New Ozellik
        F.Label1.Text = "3 top karışık dondurma "
        F.Label1.Tag = 3

        F.WindowState = FormWindowState.Normal
        F.Show()
        F.WindowState = FormWindowState.Maximized
        F.Refresh()
    End Sub


    Private Sub A01_18_Click(sender As Object, e As EventArgs) Handles A01_18.Click
        Dim F As New Yetki
        F.WindowState = FormWindowState.Normal
        F.MdiParent = Me
        F.Show()
        F.WindowState = FormWindowState.Maximized
        F.Refresh()
    End Sub

    Private Sub KasaDurumuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A03_03.Click
        Dim SQL As String = ""
        Dim VERI As New DataTable
        Dim VERIX As New DataTable
        Dim I As Integer = 0
        ' Builds one row per branch. Bos and Dolu start as 0 placeholders, and Tarih, Saat,
        ' Kullanici and Firma are constant columns for the report header.
        SQL = "SELECT     a_id, a_kod, a_adi, a_yazyol, 0 AS Bos, 0 AS Dolu"
        SQL += " , '" & TTAR.TARIH & "' As Tarih "
        SQL += " , '" & TTAR.SAAT & "' As Saat "
        SQL += " , '" & Replace(KUL.ADI, "'", "''") & "' As Kullanici "
        SQL += " , '" & Replace(KUL.FIRAD, "'", "''") & "' As Firma "
        SQL += " FROM " & KUL.tfrm & "sube AS Se" & KUL.tfrm & "men_masa"

        VERI = SQL_TABLO(SQL, "VERI", True, True, True)

        For I = 0 To VERI.Rows.Count - 1
            SQL = ""
            ' Counts the tables of the branch whose a_durum equals XL_BOS, and the next query does
            ' the same for XL_DOLU. SUM(1) gives NULL when no table matches, and the stored value
            ' is what NULN returns for that.
            SQL = "SELECT SUM(1) AS adet"
            SQL += " FROM " & KUL.tfrm & "men_masa"
            SQL += " WHERE (a_sube = " & NULN(VERI, I, "a_id") & ") AND (a_durum = N'" & XL_BOS & "')"
            VERIX = SQL_TABLO(SQL, "VERI", True, True, True)
            VERI.Rows(I)("Bos") = NULN(VERIX, 0, "adet")
            SQL = ""
            SQL = "SELECT SUM(1) AS adet"
            SQL += " FROM " & KUL.tfrm & "men_masa"
            SQL += " WHERE (a_sube = " & NULN(VERI, I, "a_id") & ") AND (a_durum = N'" & XL_DOLU & "')"
            VERIX = SQL_TABLO(SQL, "VERI", True, True, True)
            VERI.Rows(I)("Dolu") = NULN(VERIX, 0, "adet")
        Next


        ' With R_TUR "DATA", FR_Goster is handed the finished DataTable and the report file, and
        ' R_SQL is left empty.
        Dim FRM As New FR_Goster
        FRM.R_TUR = "DATA"
        FRM.R_DOSYA = "res_sube.frx"
        FRM.R_VERI = VERI
        FRM.R_SQL = ""

        FRM.MdiParent = Genel.F_Ana
        FRM.Show()
        FARE(Me, 0)

    End Sub

    Private Sub A03_04_Click(sender As Object, e As EventArgs) Handles A03_04.Click
        Dim sql As String = ""
        Dim VERI As New DataTable
        ' Returns one row per seating area and table status together with the number of tables in
        ' that state. The INNER JOINs drop areas with no tables and areas whose branch is missing.
        sql += "SELECT " & KUL.tfrm & "men_masayer.a_id, " & KUL.tfrm & "men_masayer.a_kod, " & KUL.tfrm & "men_masayer.a_adi, " & KUL.tfrm & "men_masayer.a_harita, " & KUL.tfrm & "men_masayer.a_sira, " & KUL.tfrm & "men_masayer.a_cuser, " & KUL.tfrm & "men_masayer.a_cdate, "
        sql += " " & KUL.tfrm & "men_masayer.a_ctime, " & KUL.tfrm & "men_masayer.a_muser, " & KUL.tfrm & "men_masayer.a_mdate, " & KUL.tfrm & "men_masayer.a_mtime, " & KUL.tfrm & "men_masayer.a_sube, " & KUL.tfrm & "sube.a_adi AS Sube_Adi, "
        sql += " " & KUL.tfrm & "men_masa.a_durum, SUM(1) AS Adet"
        sql += " , '" & TTAR.TARIH & "' As Tarih "
        sql += " , '" & TTAR.SAAT & "' As Saat "
        sql += " , N'" & Replace(KUL.ADI, "'", "''") & "' As Kullanici "
        sql += " , N'" & Replace(KUL.FIRAD, "'", "''") & "' As Firma "

        sql += " FROM " & KUL.tfrm & "men_masayer INNER JOIN"
        sql += " " & KUL.tfrm & "sube ON " & KUL.tfrm & "men_masayer.a_sube = " & KUL.tfrm & "sube.a_id INNER JOIN"
        sql += " " & KUL.tfrm & "men_masa ON " & KUL.tfrm & "men_masayer.a_id = " & KUL.tfrm & "men_masa.a_yerid"

        ' Every non-aggregated column, including men_masa.a_durum, has to appear in GROUP BY.
        ' Grouping by a_durum is what splits an area into one row per status.
        sql += " GROUP BY " & KUL.tfrm & "men_masayer.a_id, " & KUL.tfrm & "men_masayer.a_kod, " & KUL.tfrm & "men_masayer.a_adi, " & KUL.tfrm & "men_masayer.a_harita, " & KUL.tfrm & "men_masayer.a_sira, " & KUL.tfrm & "men_masayer.a_cuser, " & KUL.tfrm & "men_masayer.a_cdate, "
        sql += " " & KUL.tfrm & "men_masayer.a_ctime, " & KUL.tfrm & "men_masayer.a_muser, " & KUL.tfrm & "men_masayer.a_mdate, " & KUL.tfrm & "men_masayer.a_mtime, " & KUL.tfrm & "men_masayer.a_sube, " & KUL.tfrm & "sube.a_adi, " & KUL.tfrm & "men_masa.a_durum"

        VERI = SQL_TABLO(sql, "VERI", True, True, True)

        Dim FRM As New FR_Goster
        FRM.R_TUR = "DATA"
        FRM.R_DOSYA = "res_mekan.frx"
        FRM.R_VERI = VERI
        FRM.R_SQL = ""

        FRM.MdiParent = Genel.F_Ana
        FRM.Show()
        FARE(Me, 0)

    End Sub

End Class
