' Shows food-delivery restaurant orders in a grid with accept, reject, delivered and print
' buttons, and turns an accepted order into a takeaway bill in the local database. The constructor
' builds the order columns and binds Genel.yemekSepetiRestorani.RestaurantOrders, then fills each
' row's MasterId from men_yssiparis; the button handler treats a nonzero MasterId as "already
' accepted". Accepting matches the customer to a cari record or creates one, maps each product id
' through men_ysstok, writes a bill header and its lines, prints, and moves the order to
' OnDelivery. Each button action that runs to the end refreshes the list from the service and
' rebuilds the grid. Expanding an order row gives its detail view the product-line columns.
Imports DevExpress.XtraEditors
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports eyaz
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class YemekSepetiSiparisYonetimi

    ''' <summary>
    ''' One font object is shared by every master and detail column this form adds.
    ''' </summary>
    Dim F As New Font("Calibri", 10, FontStyle.Regular)

    ''' <summary>
    ''' InitializeComponent must run first so the link and grid exist. The grid is filled here from
    ''' whatever RestaurantOrders already holds, without asking the service for a refresh.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Gives the refresh link hover and press feedback.
        linkDesignDuzenle(linkSiparisListesiYenile)

        gridSiparisler.GridView1.OptionsView.ShowGroupPanel = False

        restoranSiparisYukle()
    End Sub

    ''' <summary>
    ''' The colour is captured when this is called, so MouseUp restores the colour the link had at
    ''' setup. Each call adds four more handlers, so calling it twice on one link stacks them. No
    ''' value is ever returned, so the Boolean result is always False.
    ''' </summary>
    Function linkDesignDuzenle(ByVal link As DevExpress.XtraEditors.LabelControl) As Boolean
        Dim _color = link.ForeColor
        AddHandler link.MouseUp, Sub() link.ForeColor = _color '+ El
        AddHandler link.MouseDown, Sub() link.ForeColor = Color.Red  '- El
        AddHandler link.MouseEnter, Sub() link.Cursor = Cursors.Hand '+ El Linki
        AddHandler link.MouseLeave, Sub() link.Cursor = Cursors.Default '- El Linki
    End Function

    ''' <summary>
    ''' Clears and re-adds all 30 master columns (indices 0 to 29), which keeps the layout the same
    ''' after each refresh. The SBTN_ columns carry the strings ACCEPTED, REJECTED, DELIVERED and
    ''' PRINT, which are the captions the button handler checks. Columns 18 to 29 differ from the
    ''' rest only in the second boolean being False.
    ''' </summary>
    Function restoranSiparisYukle() As Boolean

        gridSiparisler.GridView1.Columns.Clear()

        gridSiparisler.X_Kolon_Ekle("T", 0, "Ödeme Notu", "PaymentNote", 200, 200, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        ' A button column's field name is only a placeholder. The handler tells the buttons apart
        ' by caption, not by field.
        gridSiparisler.X_Kolon_Ekle("SBTN_PLUS", 1, "Siparişi Onayla", "OrderConfirm", 100, 100, "", "ACCEPTED", 0, False, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("SBTN_CLOSE", 2, "Siparişi Reddet", "OrderReject", 100, 100, "", "REJECTED", 0, False, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("SBTN_OK", 3, "Teslim Edildi", "OrderDelivered", 100, 100, "", "DELIVERED", 0, False, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("SBTN_PRINT", 4, "Yazdır", "xxx", 100, 100, "", "PRINT", 0, False, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("T", 5, "Sipariş Toplamı", "OrderTotal", 100, 100, "", "#,##0.00", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 6, "Toplam Değişikliği", "ChangeInTotal", 100, 100, "", "#,##0.00", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 7, "Müşteri Adı", "CustomerName", 150, 150, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 8, "Sipariş Notu", "OrderNote", 150, 150, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 9, "Müşteri Telefonu", "CustomerPhone", 100, 100, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 10, "Sipariş Zamanı", "DeliveryTime", 100, 100, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("T", 11, "Adres", "Address", 150, 150, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 12, "Adres Açıklaması", "AddressDescription", 150, 150, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 13, "Şehir", "City", 100, 100, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 14, "Bölge", "Region", 100, 100, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 15, "Kurum", "Organization", 100, 100, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("T", 16, "Müşteri Telefon 2", "CustomerPhone2", 100, 100, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("T", 17, "Promosyon Kodu", "PromoCode", 100, 100, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 18, "Id", "Id", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 19, "Mesaj Id", "MessageId", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("T", 20, "Restoran Adı", "RestaurantName", 150, 150, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 21, "Restoran Katalog", "RestaurantCatalog", 150, 150, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 22, "Restoran Kategori", "RestaurantCategory", 150, 150, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("T", 23, "Müşteri Id", "CustomerId", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 24, "Müşteri Türü", "CustomerType", 100, 100, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        gridSiparisler.X_Kolon_Ekle("T", 25, "Adres Id", "AddressId", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("T", 26, "Ödeme Method Id", "PaymentMethodId", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("T", 27, "Döviz", "Currency", 100, 100, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        gridSiparisler.X_Kolon_Ekle("T", 28, "Durum", "CurrentState", 100, 100, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        ' MasterId is not read from the order data here. The loop below writes it after the
        ' DataSource is bound.
        gridSiparisler.X_Kolon_Ekle("T", 29, "MasterId", "MasterId", 100, 100, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        ' Binding after the columns exist lets each column match its field by name.
        gridSiparisler.DataSource = Genel.yemekSepetiRestorani.RestaurantOrders


        ' The loop index is used as a row handle. This lines up with the data rows because the
        ' group panel is hidden and no column is sortable. For each order, VT_BILGI looks in
        ' men_yssiparis by the order's Id, and Val turns the result into the number that every
        ' button check compares with 0.
        For i As Integer = 0 To gridSiparisler.Rows.Count - 1
            gridSiparisler.GridView1.SetRowCellValue(i, "MasterId",
                                                     Val(
                                                     eyaz.eyazdll4.VT_BILGI(eyaz.eyazdll4.KUL.tfrm & "men_yssiparis",
                                                                            "Id", "MenId",
                                                                            eyaz.eyazdll4.NULN(gridSiparisler, i, "Id")
                                                                            )
                                                     ))
        Next
    End Function


    ''' <summary>
    ''' The old DataSource is cleared before RefreshRestaurantOrders(0) replaces the list, so the
    ''' grid is not left bound to the previous collection while columns and MasterIds are rebuilt.
    ''' The label shows the time as day.month.year and 24-hour hours:minutes.
    ''' </summary>
    Sub linkSiparisListesiYenile_Click(sender As Object, e As EventArgs) Handles linkSiparisListesiYenile.Click
        gridSiparisler.DataSource = Nothing
        Genel.yemekSepetiRestorani.RefreshRestaurantOrders(0)
        restoranSiparisYukle()
        lblSonGuncelleme.Text = String.Format("Son güncelleme {0:dd.MM.yyyy HH:mm} ", DateTime.Now)
    End Sub

    ''' <summary>
    ''' Each expanded row has its own detail view instance, so its columns are rebuilt every time a
    ''' row expands. The view is stored in LevelView because X_LevelKolon_Ekle adds columns to
    ''' LevelView. If no detail view exists for the row, nothing is added.
    ''' </summary>
    Private Sub gridSiparisler_XGrid_X_MasterRowExpanded(sender As Object, e As CustomMasterRowEventArgs) Handles gridSiparisler.XGrid_X_MasterRowExpanded
        Dim view As BaseView = CType(gridSiparisler.GridView1, GridView).GetDetailView(e.RowHandle, e.RelationIndex)
        gridSiparisler.LevelView = view

        If Not gridSiparisler.LevelView Is Nothing Then
            gridSiparisler.LevelView.Columns.Clear()

            gridSiparisler.X_LevelKolon_Ekle("T", 0, "Sipariş Sırası", "OrderIndex", 50, 50, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
            gridSiparisler.X_LevelKolon_Ekle("T", 1, "Sipariş Adı", "Name", 100, 100, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
            ' Quantity is the only detail column added with the HM kind. All the others use T.
            gridSiparisler.X_LevelKolon_Ekle("HM", 2, "Miktar", "Quantity", 75, 75, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
            gridSiparisler.X_LevelKolon_Ekle("T", 3, "Tutar", "Price", 75, 75, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
            gridSiparisler.X_LevelKolon_Ekle("T", 4, "Sipariş Ayrıntıları", "Options", 150, 150, "", "", 0, True, True, Color.AliceBlue, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

            gridSiparisler.X_LevelKolon_Ekle("T", 5, "Id", "id", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

            gridSiparisler.X_LevelKolon_Ekle("T", 6, "Seçenek Id", "OptionIds", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
            gridSiparisler.X_LevelKolon_Ekle("T", 7, "Bağlı Id", "ParentIndex", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

            gridSiparisler.X_LevelKolon_Ekle("T", 8, "Promosyon Bağlı Id", "PromoParentIndex", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

            gridSiparisler.X_LevelKolon_Ekle("T", 9, "Ürün Seçenek Id", "ProductOptionId", 50, 50, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        End If

    End Sub


    ''' <summary>
    ''' Acts on the focused row, so it relies on the pressed button having focused its row. The
    ''' customer lookup runs before the caption is checked, so CariBul, which may insert a new cari
    ''' record, runs on every button press. That includes reject and print.
    ''' </summary>
    Private Sub gridSiparisler_XGrid_But_Click(sender As Object, e As ButtonPressedEventArgs) Handles gridSiparisler.XGrid_But_Click

        Dim Row As Integer = gridSiparisler.GridView1.FocusedRowHandle
        Dim MasterId As Integer = 0
        ' A nonzero MasterId means a bill was already made for this order.
        MasterId = eyaz.eyazdll4.NULN(gridSiparisler, Row, "MasterId")
        Dim siparis As YemekSepetiSiparis = CType(gridSiparisler.GridView1.GetRow(Row), YemekSepetiSiparis)

        Dim cari As New YemekSepetiCari
        cari.Adi = siparis.CustomerName
        cari.FaturaTel = siparis.CustomerPhone
        cari.FaturaAdres = siparis.Address
        cari = CariBul(cari)

        If e.Button.Caption = "ACCEPTED" Then
            If MasterId <> 0 Then
                eyaz.eyazdll4.MKUTU("Sipariş Daha Önce Kabul Edilmiştir", "T", "Uyarı")
                Exit Sub
            End If

            ' Bill creation goes ahead only when MKUTU's answer equals XL_Evet.
            If eyaz.eyazdll4.MKUTU("Sipariş durumu kabul edildi olarak işaretlenecek ve paket adisyon oluşturulacaktır. Kabul ediyor musunuz ?", "EH", "Uyarı") = eyaz.eyazdll4.XL_Evet Then

                Dim XIDSTL As String = String.Empty

                Dim UidC As Integer = 0

                ' Builds the SQL IN list from the product ids, skipping empty ids and doubling
                ' quotes. Products A1 and B'2 give 'A1','B''2', and the next line strips that
                ' trailing comma.
                siparis.Products.ForEach(Sub(x) XIDSTL += IIf(x.id.Length = 0, String.Empty, "'" & x.id.Replace("'", "''") & "',"))
                XIDSTL = IIf(XIDSTL(XIDSTL.Length - 1) = ",", XIDSTL.Substring(0, XIDSTL.Length - 1), XIDSTL)

                ' UidC is the number of distinct product ids in the list: 'A1','B''2','A1' gives 2.
                UidC = XIDSTL.Split(",").Distinct().Count()

                Dim XSQL As String = String.Empty
                ' Maps each platform product id to a local stock id (a_stokid) and a stock type
                ' (a_stoktur).
                XSQL = " SELECT a_stokid,a_stoktur,a_ysstokid FROM " & eyaz.eyazdll4.KUL.tfrm & "men_ysstok WHERE a_ysstokid IN ( " & XIDSTL & " ) "

                Dim tbl As DataTable = eyaz.eyazdll4.SQL_TABLO_2005(XSQL)

                Dim A_Masa_ID As Integer = 0
                Dim A_ADS_ID As Integer = 0, XMUTFAK As Integer = 0

                Dim TBLKontrol As New DataTable

                ' Every distinct ordered id must find exactly one men_ysstok row. For example, 3
                ' distinct ids with only 2 mapped gives 3 ≠ 2, and acceptance stops before
                ' anything is written.
                If UidC <> tbl.Rows.Count Then
                    eyaz.eyazdll4.MKUTU("Sipariş içerisindeki ürün bilgilerin eksiktir. Lütfen ürün Eşleştirmesi Yapınız", "T", "Uyarı")
                    Exit Sub
                End If

                If tbl.Rows.Count = 0 Then
                    eyaz.eyazdll4.MKUTU("Sisteminizdeki bazı stoklar adisyon tarafında eşleştirilmemiş.Bu sipariş şuan kabul edilemez.Siparişi kabul etmek için eşleştirmeleri tamamlayın.", "T", "Hata")
                Else

'**********************   Adisyon Oluşturma Başlangıcı   *****************************
Tekrar:
                    ' Picks a random table id from 1 to 1,000,000, adds the current second (0 to
                    ' 59) and negates it. Rnd of 0.5 at second 30 gives 500001 + 30, so -500031.
                    ' The lines below jump back to Tekrar until no men_adisyon row uses that
                    ' a_mid.
                    A_Masa_ID = CInt(Int((1000000 * Rnd()) + 1))
                    A_Masa_ID += Now.Second
                    A_Masa_ID *= -1

                    Dim XSQLT As String = ""
                    XSQLT = "SELECT TOP 1 a_mid"
                    XSQLT &= " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
                    XSQLT &= " Where a_mid = " & A_Masa_ID & ""
                    TBLKontrol = eyaz.eyazdll4.SQL_TABLO(XSQLT, "EK", False, False, False)

                    If TBLKontrol.Rows.Count <> 0 Then
                        GoTo Tekrar
                    End If
                    ' The bill header takes the date and time from TTAR, the current branch and
                    ' user, and the matched cari. It is set to one person and state 0.
                    Dim AFIS As New Genel.Adisyon_Fisleri
                    AFIS.Kayit_Tarihi = eyaz.eyazdll4.TTAR.TARIH
                    AFIS.Kayit_Saati = eyaz.eyazdll4.TTAR.SAAT
                    AFIS.Kayit_Masa_Id = A_Masa_ID
                    AFIS.Kayit_Sube_Id = Val(eyaz.eyazdll4.KUL.ID_SUBE)
                    AFIS.Kayit_Notu = ""
                    AFIS.Kayit_Cari_Id = cari.Id
                    AFIS.Kayit_Fis_Nosu = ""
                    AFIS.Kayit_Kisi_Sayisi = 1
                    AFIS.Kayit_Durum_Bilgisi = 0
                    AFIS.Kayit_Kullanici_Bilgisi = Val(eyaz.eyazdll4.KUL.KOD)
                    ' Ekle returns the new bill id. That id is passed to every line added below
                    ' and to UpdateState.
                    A_ADS_ID = CInt(AFIS.Ekle())
                    ' ADISYON fiş tutuldu

                    If A_ADS_ID = 0 Then
                        eyaz.eyazdll4.MKUTU("Adisyon eklenemedi.", "T", "Hata")
                        Exit Sub
                    End If

                    ' Stamps the new bill id as a_master_id on rows of this table that have none
                    ' yet. Siparisi_Kapat later finds the bill's rows by a_master_id.
                    XSQLT = "Update " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
                    XSQLT &= " SET a_master_id = " & A_ADS_ID & ""
                    XSQLT &= " WHERE (a_mid = " & A_Masa_ID & ") AND (a_master_id IS NULL)"
                    eyaz.eyazdll4.SQL_KOS(XSQLT, False)

                    ' Runs once for every pairing of a mapped stock row with each order line that
                    ' has the same id.
                    For Each stokRow As DataRow In tbl.Rows
                        ' A product ordered on several lines (other options) goes on the bill once per line.
                        For Each UID As YemekSepetiUrun In siparis.Products.Where(Function(x) x.id = stokRow("a_ysstokid"))
                            ' Stock type 0 is added as a single item whose kitchen comes from
                            ' MUTFAK_BUL. Any other type is expanded as a menu from
                            ' men_menumas/men_menudet.
                            If stokRow("a_stoktur") = 0 Then
                                XMUTFAK = Genel.MUTFAK_BUL(stokRow("a_stokid"), eyaz.eyazdll4.KUL.ID_SUBE, A_Masa_ID)

                                ' The warning appears when MUTFAK_BUL returns 0 for this stock and
                                ' table.
                                If XMUTFAK = 0 Then eyaz.eyazdll4.MKUTU(UID.Name & " hangi mutfakta üretileceği belirtilmemiştir." & vbCrLf & "ÜRÜN ADİSYONA EKLENMEYECEKTİR", "T", "Uyarı")
                                ' The ordered quantity is the piece count; the portion is 1 (AdsUrunEkle multiplies the two).
                                Genel.AdsUrunEkle("*", A_Masa_ID, stokRow("a_stokid"), UID.Quantity, 1, UID.Price, UID.Options, "Paket Adisyon", eyaz.eyazdll4.XL_Bekleyen, cari.Id, eyaz.eyazdll4.KUL.ID_SUBE, XMUTFAK, 0, 0, 0, 0, A_ADS_ID)

                            Else

                                Dim XSQLM As String = String.Empty
                                ' Each menu detail row becomes one component with its own
                                ' quantity. The price column is created as 0.00 so it can be
                                ' filled below.
                                XSQLM = " SELECT MDET.a_sid AS a_id, MDET.a_mik AS a_miktar, 0.00 as a_fiyat FROM " & eyaz.eyazdll4.KUL.tfrm & "men_menumas AS MMAS " & vbCrLf
                                XSQLM &= " INNER JOIN " & eyaz.eyazdll4.KUL.tfrm & "men_menudet AS MDET " & vbCrLf
                                XSQLM &= " ON MMAS.a_id = MDET.a_id"

                                XSQLM += " WHERE  MDET.a_id=" & stokRow("a_stokid")
                                Dim TBLM As DataTable = eyaz.eyazdll4.SQL_TABLO_2005(XSQLM)

                                ' The whole line price goes on the first component row, and the
                                ' others stay at 0.00. A price of 45 with quantity 2 puts 90 on
                                ' that row.
                                TBLM.Rows(0)("a_fiyat") = UID.Price * UID.Quantity
                                Genel.AdsMenuEkle(A_Masa_ID, TBLM, "Paket Adisyon", cari.Id, eyaz.eyazdll4.KUL.ID_SUBE, 0, A_ADS_ID)

                            End If

                        Next
                    Next

                    ' Printing reads the order from the grid by row handle, so it has to happen
                    ' before the refresh at the end of the handler rebuilds the grid. The state
                    ' then moves to OnDelivery and carries the new bill id.
                    SiparisYazdir(Row)

                    siparis.UpdateState(YemekSepeti.OrderStates.OnDelivery, A_ADS_ID, "")

'**********************   Adisyon Oluşturma Sonu   *****************************

                End If

            End If

        ElseIf e.Button.Caption = "REJECTED" Then
            'red için
            If MasterId <> 0 Then
                ' A confirmation is needed only when a bill already exists. A No answer (XL_Hayir)
                ' stops here. This branch changes only the order state and leaves the bill rows
                ' untouched.
                If eyaz.eyazdll4.MKUTU("Sipariş Kabul Edilmiş Sipariş İptal Etmek İstiyormusunuz?", "HE", "Uyarı") = eyaz.eyazdll4.XL_Hayir Then
                    Exit Sub
                End If
            End If

            siparis.UpdateState(YemekSepeti.OrderStates.Rejected, 0, "")

        ElseIf e.Button.Caption = "PRINT" Then
            ' A print needs an existing bill, so an order with MasterId 0 is refused.
            If MasterId = 0 Then
                eyaz.eyazdll4.MKUTU("Onaylanmayan Sipariş Yazdırılamaz", "T", "Uyarı")
                Exit Sub
            End If

            SiparisYazdir(Row)

        ElseIf e.Button.Caption = "DELIVERED" Then
            ' The state is sent as Delivered first, then the bill's payment form opens for the
            ' same row.
            If MasterId <> 0 Then
                siparis.UpdateState(YemekSepeti.OrderStates.Delivered, 0, "")
                Siparisi_Kapat(Row)
            Else
                eyaz.eyazdll4.MKUTU("Onaylanmayan Sipariş Teslim Edilemez", "T", "Uyarı")
            End If

        End If

        ' Reached only by branches that did not exit early. The list is reloaded, and then the
        ' pressed button is disabled.
        linkSiparisListesiYenile_Click(sender, New EventArgs())
        e.Button.Enabled = False

    End Sub

    ''' <summary>
    ''' Copies the order into a one-row table (DT) and its product lines into DT2. Every value is
    ''' stored as a string. Both tables go to FR_Goster with the report file res_ysfis.frx. In DT2
    ''' the product name is stored under urun, not Name.
    ''' </summary>
    Sub SiparisYazdir(ByVal Row As Integer)

        Dim siparis As YemekSepetiSiparis = CType(gridSiparisler.GridView1.GetRow(Row), YemekSepetiSiparis)

        Dim DT As New DataTable()
        DT.Columns.Add("Address", GetType(String))
        DT.Columns.Add("AddressDescription", GetType(String))
        DT.Columns.Add("AddressId", GetType(String))
        DT.Columns.Add("ChangeInTotal", GetType(String))
        DT.Columns.Add("City", GetType(String))
        DT.Columns.Add("Currency", GetType(String))
        DT.Columns.Add("CurrentState", GetType(String))
        DT.Columns.Add("CustomerId", GetType(String))
        DT.Columns.Add("CustomerName", GetType(String))
        DT.Columns.Add("CustomerPhone", GetType(String))
        DT.Columns.Add("CustomerPhone2", GetType(String))
        DT.Columns.Add("CustomerType", GetType(String))
        DT.Columns.Add("DeliveryTime", GetType(String))
        DT.Columns.Add("Id", GetType(String))
        DT.Columns.Add("MessageId", GetType(String))
        DT.Columns.Add("OrderNote", GetType(String))
        DT.Columns.Add("OrderTotal", GetType(String))
        DT.Columns.Add("Organization", GetType(String))
        DT.Columns.Add("PaymentMethodId", GetType(String))
        DT.Columns.Add("PaymentNote", GetType(String))
        DT.Columns.Add("Region", GetType(String))
        DT.Columns.Add("RestaurantName", GetType(String))
        DT.Columns.Add("RestaurantCatalog", GetType(String))
        DT.Columns.Add("RestaurantCategory", GetType(String))

        ' The header table holds exactly one row, index 0, which the assignments below fill.
        DT.Rows.Add() '0 dan başlamalı
        DT.Rows(0)("Address") = siparis.Address
        DT.Rows(0)("AddressDescription") = siparis.AddressDescription
        DT.Rows(0)("AddressId") = siparis.AddressId
        DT.Rows(0)("ChangeInTotal") = siparis.ChangeInTotal
        DT.Rows(0)("City") = siparis.City
        DT.Rows(0)("Currency") = siparis.Currency
        DT.Rows(0)("CurrentState") = siparis.CurrentState
        DT.Rows(0)("CustomerId") = siparis.CustomerId
        DT.Rows(0)("CustomerName") = siparis.CustomerName
        DT.Rows(0)("CustomerPhone") = siparis.CustomerPhone
        DT.Rows(0)("CustomerPhone2") = siparis.CustomerPhone2
        DT.Rows(0)("CustomerType") = siparis.CustomerType
        DT.Rows(0)("DeliveryTime") = siparis.DeliveryTime
        DT.Rows(0)("Id") = siparis.Id
        DT.Rows(0)("MessageId") = siparis.MessageId
        DT.Rows(0)("OrderNote") = siparis.OrderNote
        DT.Rows(0)("OrderTotal") = siparis.OrderTotal
        DT.Rows(0)("Organization") = siparis.Organization
        DT.Rows(0)("PaymentMethodId") = siparis.PaymentMethodId
        DT.Rows(0)("PaymentNote") = siparis.PaymentNote
        DT.Rows(0)("Region") = siparis.Region
        DT.Rows(0)("RestaurantName") = siparis.RestaurantName
        DT.Rows(0)("RestaurantCatalog") = siparis.RestaurantCatalog
        DT.Rows(0)("RestaurantCategory") = siparis.RestaurantCategory


        Dim DT2 As New DataTable()
        DT2.Columns.Add("id", GetType(String))
        DT2.Columns.Add("urun", GetType(String))
        DT2.Columns.Add("Price", GetType(String))
        DT2.Columns.Add("Quantity", GetType(String))
        DT2.Columns.Add("Options", GetType(String))

        DT2.Columns.Add("OptionIds", GetType(String))
        DT2.Columns.Add("OrderIndex", GetType(String))
        DT2.Columns.Add("ParentIndex", GetType(String))
        DT2.Columns.Add("PromoParentIndex", GetType(String))
        DT2.Columns.Add("ProductOptionId", GetType(String))

        ' Each product appends one row, which is then filled through the last index. An order with
        ' no products gives an empty DT2.
        For i As Integer = 0 To siparis.Products.Count - 1
            DT2.Rows.Add() ' 0 dan başlamalı
            DT2.Rows(DT2.Rows.Count - 1)("id") = siparis.Products(i).id
            DT2.Rows(DT2.Rows.Count - 1)("urun") = siparis.Products(i).Name
            DT2.Rows(DT2.Rows.Count - 1)("Price") = siparis.Products(i).Price
            DT2.Rows(DT2.Rows.Count - 1)("Quantity") = siparis.Products(i).Quantity
            DT2.Rows(DT2.Rows.Count - 1)("Options") = siparis.Products(i).Options

            DT2.Rows(DT2.Rows.Count - 1)("OptionIds") = siparis.Products(i).OptionIds
            DT2.Rows(DT2.Rows.Count - 1)("OrderIndex") = siparis.Products(i).OrderIndex
            DT2.Rows(DT2.Rows.Count - 1)("ParentIndex") = siparis.Products(i).ParentIndex
            DT2.Rows(DT2.Rows.Count - 1)("ProductOptionId") = siparis.Products(i).ProductOptionId
            DT2.Rows(DT2.Rows.Count - 1)("PromoParentIndex") = siparis.Products(i).PromoParentIndex

        Next

        Dim Goster As New FR_Goster

        Goster.R_TUR = "DATA1"
        Goster.R_DOSYA = "res_ysfis.frx"
        Goster.R_VERI = DT
        Goster.R_VERI1 = DT2
        Goster.R_SQL = ""
        ' The checkbox's state is copied into R_YAZDIR before the viewer is shown.
        Goster.R_YAZDIR = CheckBox1.Checked
        Goster.Show()
        eyaz.eyazdll4.FARE(Me, 0)

    End Sub

    ''' <summary>
    ''' Totals the bill lines as a_tut minus a_isktutar. Lines of 100 with 10 discount and 50 with
    ''' none give 140. The lines are found by a_master_id equal to the row's MasterId and joined to
    ''' cari for the name.
    ''' </summary>
    Sub Siparisi_Kapat(ByVal Row As Integer)

        Dim A As String = ""
        Dim Tbl As New DataTable
        A = "SELECT  Adisyon.a_master_id, Adisyon.a_cid, Cari.a_adi, Adisyon.a_mid, SUM(Adisyon.a_tut - Adisyon.a_isktutar) AS a_tutar"
        A &= " FROM  " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon AS Adisyon INNER JOIN"
        A &= " " & eyaz.eyazdll4.KUL.tfrm & "cari AS Cari ON Adisyon.a_cid = Cari.a_id"
        A &= " WHERE Adisyon.a_master_id = " & eyaz.eyazdll4.NULN(gridSiparisler, Row, "MasterId")
        ' Grouping by table id as well means one row per table. Only the first row is used.
        A &= " GROUP BY Adisyon.a_master_id, Adisyon.a_cid, Cari.a_adi, Adisyon.a_mid"
        Tbl = eyaz.eyazdll4.SQL_TABLO(A, "T", False, False, False)

        ' When no bill lines are found, nothing opens and the method returns silently.
        If Tbl.Rows.Count = 0 Then
            Exit Sub
        End If

        ' The payment form gets the bill id, the table id (in SMASA.Tag), the total, and the cari
        ' name and id. ShowDialog is modal, so the handler's refresh waits until the form closes.
        Dim YFRM As New Tutar_Kapat
        YFRM.L_ANOSU.Text = eyaz.eyazdll4.NULN(Tbl, 0, "a_master_id")
        YFRM.L_ANOTU.Text = "Not:"
        YFRM.SMASA.Text = "Paket Adisyon"
        YFRM.SMASA.Tag = eyaz.eyazdll4.NULN(Tbl, 0, "a_mid")
        YFRM.Label1.Text = eyaz.eyazdll4.NULD(Tbl, 0, "a_tutar")
        YFRM.LCari_Hesap.Text = eyaz.eyazdll4.NULA(Tbl, 0, "a_adi")
        YFRM.LCari_Hesap.Tag = eyaz.eyazdll4.NULN(Tbl, 0, "a_cid")
        YFRM.ShowDialog()

    End Sub

#Region "CARİ OLUŞTUR"

    ''' <summary>
    ''' Finds a cari whose phone fields contain the order phone as a substring. A stored number such
    ''' as 0 followed by the order number still matches. Quotes in the phone are doubled before it
    ''' goes into the query. The first matching row supplies Id and Kod, and with no match a new
    ''' card is created.
    ''' </summary>
    Public Function CariBul(bilgiler As YemekSepetiCari) As YemekSepetiCari

        Dim XPHN As String = Replace(bilgiler.FaturaTel, "'", "''")
        Dim C As String = ""

        C = ""
        C = "SELECT a_id,a_kod"
        C &= " FROM " & eyaz.eyazdll4.KUL.tfrm & "cari "
        C &= " WHERE     "
        C &= " (a_ftel    LIKE N'%" & XPHN & "%') OR"
        C &= " (a_fistel1 LIKE N'%" & XPHN & "%') OR"
        C &= " (a_fistel2 LIKE N'%" & XPHN & "%') OR"
        C &= " (a_fgsm    LIKE N'%" & XPHN & "%') OR"
        C &= " (a_fgsm2   LIKE N'%" & XPHN & "%')"

        Dim tblcari As DataTable = eyaz.eyazdll4.SQL_TABLO(C, "CARI", False, False, False)
        If tblcari.Rows.Count > 0 Then
            Dim row As DataRow = tblcari.Rows(0)
            bilgiler.Id = row("a_id")
            bilgiler.Kod = row("a_kod")
            Return bilgiler
        Else
            Return CariOlustur(bilgiler)
        End If
    End Function
    ''' <summary>
    ''' When Kod is empty, a new code is made by Kod_URET with prefix P from a_kod in the cari table
    ''' and written back into bilgiler. Otherwise the given code is kept.
    ''' </summary>
    Public Function CariOlustur(bilgiler As YemekSepetiCari) As YemekSepetiCari

        Dim KARTLAR As New eyaz.XCari.Cari_Kartlar
        If bilgiler.Kod = String.Empty Then
            KARTLAR.Cari_Hesap_Kodu = eyaz.eyazdll4.Kod_URET("P", eyaz.eyazdll4.KUL.tfrm & "cari", "a_kod")
            bilgiler.Kod = KARTLAR.Cari_Hesap_Kodu
        Else
            KARTLAR.Cari_Hesap_Kodu = bilgiler.Kod
        End If


        KARTLAR.Cari_Hesap_Adi = bilgiler.Adi
        KARTLAR.Fatura_Adresi_Gsm = bilgiler.FaturaTel

        If bilgiler.FaturaAdres.Length > 25 Then
            KARTLAR.Fatura_Adres_1Satiri = bilgiler.FaturaAdres.Substring(0, 25)
            KARTLAR.Fatura_Adres_3Satiri = bilgiler.FaturaAdres.Substring(25, bilgiler.FaturaAdres.Length - 25)
        ElseIf bilgiler.FaturaAdres.Length > 50 Then
            KARTLAR.Fatura_Adres_1Satiri = bilgiler.FaturaAdres.Substring(0, 25)
            KARTLAR.Fatura_Adres_2Satiri = bilgiler.FaturaAdres.Substring(25, 50)
            KARTLAR.Fatura_Adres_3Satiri = bilgiler.FaturaAdres.Substring(50, bilgiler.FaturaAdres.Length - 50)
        Else
            KARTLAR.Fatura_Adres_1Satiri = bilgiler.FaturaAdres
        End If

        'Burada sorma işlemi yapılıyordu gridlere çıkıyor. O yüzden zorluyoruz
        bilgiler.Id = KARTLAR.Kayit_Ekle(True, True)

        Return bilgiler
    End Function

#End Region


    ''' <summary>
    ''' Reads CurrentState for each cell and paints only the button cell matching that state red.
    ''' OnDelivery marks confirm, Rejected marks reject, and Delivered marks delivered.
    ''' </summary>
    Private Sub gridSiparisler_XGrid_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gridSiparisler.XGrid_RowCellStyle
        Dim durum As Object = CType(gridSiparisler.GridView1, GridView).GetRowCellValue(e.RowHandle, "CurrentState")
        If durum = YemekSepeti.OrderStates.OnDelivery Then
            If e.Column.FieldName = "OrderConfirm" Then 'Onayla
                e.Appearance.BackColor = Color.Red
            End If
        ElseIf durum = YemekSepeti.OrderStates.Rejected Then
            If e.Column.FieldName = "OrderReject" Then 'Reddet
                e.Appearance.BackColor = Color.Red
            End If
        ElseIf durum = YemekSepeti.OrderStates.Delivered Then
            If e.Column.FieldName = "OrderDelivered" Then 'Teslim edildi
                e.Appearance.BackColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each size change while the form is maximized reloads the list from the service and rebuilds
    ''' the grid.
    ''' </summary>
    Private Sub YemekSepetiSiparisYonetimi_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

        Dim frm As YemekSepetiSiparisYonetimi = CType(sender, YemekSepetiSiparisYonetimi)
        If frm.WindowState = FormWindowState.Maximized Then
            linkSiparisListesiYenile_Click(sender, New EventArgs())
        End If

    End Sub

    ''' <summary>
    ''' Load runs after the constructor has already built and filled the grid.
    ''' </summary>
    Private Sub YemekSepetiSiparisYonetimi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        eyaz.eyazdll4.Lisan_Yukle(eyaz.eyazdll4.B_PRJ, Me)
    End Sub
End Class
