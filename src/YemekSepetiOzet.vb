' Shows one restaurant held in Genel.yemekSepetiRestorani across tab pages: header labels and
' payment types, a menu grid joined to local stock records, and a comments grid. The constructor
' loads all three views in turn, and double-clicking the top name label refreshes the shared
' restaurant object and then reloads them. Three tagged check buttons and the delivery-time spin
' push state and service time to that object. The grid's button column and code cell let each menu
' item be linked to a stock or menu record. The tab header button either rewrites the men_ysstok
' mapping table from the menu grid or calls SendChanges.
Imports DevExpress.XtraEditors
Imports eyaz

Public Class YemekSepetiOzet
    ''' <summary>
    ''' Re-entry guard for gridMenu_XGrid_CellValueChanged, set to true only while that handler
    ''' writes its own cells.
    ''' </summary>
    Dim SW As Boolean = False
    ''' <summary>
    ''' Font handed to every column created by X_Kolon_Ekle in both grids.
    ''' </summary>
    Dim F As Font = New Font("Calibri", 10, FontStyle.Regular)

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        ''Link tasarim duzenleme
        Dim btn As DevExpress.XtraTab.Buttons.CustomHeaderButton = Me.XtraTabControl1.CustomHeaderButtons(0)

        linkDesignDuzenle(Me.linkRestoranYorumlari)
        ' The first custom header button of the tab control is shown; its click reaches
        ' XtraTabControl1_CustomHeaderButtonClick, which saves the mapping or sends changes
        ' depending on the selected tab.
        btn.Visible = True

        ''Restoran Bilgisi yukleme yap
        restoranBilgisiYukle()
        ' Each loader stamps lblSonGuncelleme, so the label shows the time of whichever one ran
        ' last.
        restoranMenusuYukle()
        restoranYorumYukle()

        Me.gridMenu.GridView1.OptionsView.ShowGroupPanel = False
        Me.gridYorumlar.GridView1.OptionsView.ShowGroupPanel = False

        ''Tag degerlerini atama
        Me.btnDurumAcik.Tag = YemekSepeti.RestaurantStates.Open
        ' Each state button's Tag carries its RestaurantStates value; restoranDurumAta uses the
        ' Tag both to recognise state buttons and as the value passed to SetRestaurantState.
        Me.btnDurumKapali.Tag = YemekSepeti.RestaurantStates.Closed
        Me.btnDurumServisDisi.Tag = YemekSepeti.RestaurantStates.HugeDemand

    End Sub

    ''' <summary>
    ''' Adds press and hover feedback to a label used as a link. The text is red while the mouse
    ''' button is down and returns to the colour it had when this was called once released, with a
    ''' hand cursor while hovered. Calling it twice on one label adds a second set of handlers.
    ''' </summary>
    Public Function linkDesignDuzenle(link As DevExpress.XtraEditors.LabelControl) As Boolean
        With link
            Dim orjinalRenk As Color = .ForeColor
            AddHandler .MouseUp, Sub(sender, e) .ForeColor = orjinalRenk
            AddHandler .MouseDown, Sub(sender, e) .ForeColor = Color.Red
            AddHandler .MouseEnter, Sub(sender, e) .Cursor = Cursors.Hand
            AddHandler .MouseLeave, Sub(sender, e) .Cursor = Cursors.Default
        End With
    End Function

    ''Restoran durumu atama click event
    Private Sub restoranDurumAta(sender As Object, e As EventArgs) Handles btnDurumAcik.Click, btnDurumKapali.Click, btnDurumServisDisi.Click
        Dim btn As CheckButton = DirectCast(sender, CheckButton)

        ' Only CheckButtons in grupDigerBilgiler whose Tag is a RestaurantStates value are
        ' touched, so the three state buttons act as a single choice while any other check button
        ' in the group keeps its state.
        For Each ctrl As Control In Me.grupDigerBilgiler.Controls
            If ctrl.GetType = GetType(CheckButton) And ctrl.Tag IsNot Nothing Then
                If ctrl.Tag.GetType Is GetType(YemekSepeti.RestaurantStates) Then
                    Dim c As CheckButton = DirectCast(CObj(ctrl), CheckButton)
                    c.Checked = eyazdll4.MyIf(c Is btn, True, False)
                End If
            End If
        Next

        ' The status label takes the clicked button's skin mask colour and caption, so it mirrors
        ' the chosen state.
        Me.lblRestoranDurum.ForeColor = btn.LookAndFeel.SkinMaskColor
        Me.lblRestoranDurum.Text = btn.Text

        ' The Tag assigned in the constructor is the value sent to the restaurant object.
        Genel.yemekSepetiRestorani.SetRestaurantState(btn.Tag)
    End Sub

    Private Sub restoranDurumAtaV2(sender As Object, e As MouseEventArgs) Handles btnDurumAcik.MouseClick, btnDurumKapali.MouseClick, btnDurumServisDisi.MouseClick
        ' Only left clicks rerun the state assignment, passed an empty EventArgs since
        ' restoranDurumAta does not read e.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            restoranDurumAta(sender, New System.EventArgs)
        End If
    End Sub

    ''Teslimat suresi degistiginde spine gore teslimat suresi degistiriliyor
    Private Sub spinTeslimatSuresi_EditValueChanged(sender As Object, e As EventArgs) Handles spinTeslimatSuresi.EditValueChanged
        ' Convert.ToUInt32 throws OverflowException if the spin holds a negative value and rounds
        ' a fractional one to an integer.
        Genel.yemekSepetiRestorani.SetServiceTime(Convert.ToUInt32(Me.spinTeslimatSuresi.Value))
    End Sub

    ''Restoran yorumlarina basinca ilgili sayfaya gitsin
    Private Sub linkRestoranYorumlari_Click(sender As Object, e As EventArgs) Handles linkRestoranYorumlari.Click
        Me.XtraTabControl1.SelectedTabPage = Me.tabYorumlar
    End Sub

    ''Restoran bilgisini yukle
    Public Function restoranBilgisiYukle() As Boolean
        Me.lblRestoranAdiUst.Text = Genel.yemekSepetiRestorani.DisplayName
        Me.lblRestoranAdi.Text = Genel.yemekSepetiRestorani.DisplayName
        Me.lblKatalogAdi.Text = Genel.yemekSepetiRestorani.CatalogName
        Me.lblKategoriAdi.Text = Genel.yemekSepetiRestorani.CategoryName
        Me.lblHiz.Text = Genel.yemekSepetiRestorani.Speed
        Me.lblServis.Text = Genel.yemekSepetiRestorani.Serving
        ' ServiceTime is converted to Int32 for the spin; the reverse conversion happens in
        ' spinTeslimatSuresi_EditValueChanged.
        Me.spinTeslimatSuresi.Value = Convert.ToInt32(Genel.yemekSepetiRestorani.ServiceTime)

        ''Paymentsları yukluyorum
        Dim odemeTurleri As List(Of YemekSepetiOdemeTuru) = Genel.yemekSepetiRestorani.PaymentTypes
        Dim ilk5OdemeTuru As String = String.Empty

        ' At most five names are joined with commas; the sixth pass trims the trailing comma,
        ' appends how many remain and stops. With seven types A to G this gives "A,B,C,D,E ... (2
        ' daha. )" after the final trim, and with three it gives "A,B,C".
        For I As Integer = 0 To odemeTurleri.Count - 1

            If I < 5 Then
                ilk5OdemeTuru &= odemeTurleri(I).name & ","
            Else
                ilk5OdemeTuru = ilk5OdemeTuru.Substring(0, ilk5OdemeTuru.Length - 1)
                ilk5OdemeTuru &= " ... (" & odemeTurleri.Count - I & " daha. )" & ","

                Exit For
            End If

        Next

        ' The length check keeps Substring from running on an empty string when there are no
        ' payment types.
        If ilk5OdemeTuru.Length > 0 Then ilk5OdemeTuru = ilk5OdemeTuru.Substring(0, ilk5OdemeTuru.Length - 1)

        Me.lblDesteklenenOdemeTurleri.Text = ilk5OdemeTuru

        Me.lblSonGuncelleme.Text = String.Format("Son güncelleme {0:dd.MM.yyyy HH:mm} ", DateTime.Now)

    End Function

    ''Restoran menüsünü yükle
    Public Function restoranMenusuYukle() As Boolean
        ' Each field name passed here must match a property of the anonymous rows built below (Id,
        ' Name, Title, Price, Description, stkod, stadi, stid, sttur), since the grid binds to
        ' them.
        Me.gridMenu.X_Kolon_Ekle("T", 0, "Id", "Id", 50, 50, "", "", 0, 1, 0, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridMenu.X_Kolon_Ekle("T", 1, "Ürün Adı", "Name", 200, 200, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridMenu.X_Kolon_Ekle("T", 2, "Ürün Grubu", "Title", 100, 100, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridMenu.X_Kolon_Ekle("HM", 3, "Tutar", "Price", 75, 75, "", "#,##0.00", 4, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridMenu.X_Kolon_Ekle("T", 4, "Açıklama", "Description", 500, 500, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        Me.gridMenu.X_Kolon_Ekle("BT", 5, "Stok Kodu", "stkod", 100, 100, "", "", 0, 0, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridMenu.X_Kolon_Ekle("T", 6, "Stok Adı", "stadi", 100, 100, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridMenu.X_Kolon_Ekle("T", 7, "Stok Id", "stid", 50, 50, "", "", 0, 1, 0, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridMenu.X_Kolon_Ekle("T", 7, "Stok Türü", "sttur", 50, 50, "", "", 0, 1, 0, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        '''Grid icerigi yukle

        Dim sqlMenuler As String = String.Empty

        ' Two branches read the mapping table: a_stoktur 0 rows join the stok table, a_stoktur 1
        ' rows join men_menumas, and both alias their columns to the YemekSepetiStok members that
        ' the default row below also sets.
        sqlMenuler = " SELECT STOK.a_id AS StokId,STOK.a_adi AS StokAdi , STOK.a_kod AS StokKodu, YSSTOK.a_stoktur AS StokTuru,YSSTOK.a_ysstokid AS YemekSepetiStokId  " & vbNewLine
        sqlMenuler &= " FROM " & eyazdll4.KUL.tfrm & "men_ysstok AS YSSTOK" & vbNewLine
        sqlMenuler &= " INNER JOIN " & eyazdll4.KUL.tfrm & "stok AS STOK " & vbNewLine
        sqlMenuler &= " ON YSSTOK.a_stokid =  STOK.a_id" & vbNewLine
        sqlMenuler &= "  where YSSTOK.a_stoktur=0 " & vbNewLine
        sqlMenuler &= "  UNION ALL " & vbNewLine
        sqlMenuler &= " SELECT STOK.a_id AS StokId,STOK.a_adi AS StokAdi , STOK.a_kod AS StokKodu, YSSTOK.a_stoktur AS StokTuru,YSSTOK.a_ysstokid AS YemekSepetiStokId  " & vbNewLine
        sqlMenuler &= " FROM " & eyazdll4.KUL.tfrm & "men_ysstok AS YSSTOK" & vbNewLine
        sqlMenuler &= " INNER JOIN " & eyazdll4.KUL.tfrm & "men_menumas AS STOK " & vbNewLine
        sqlMenuler &= " ON YSSTOK.a_stokid =  STOK.a_id" & vbNewLine
        sqlMenuler &= "  where YSSTOK.a_stoktur=1 " & vbNewLine

        ' The table is turned into YemekSepetiStok objects, then grouped against the restaurant
        ' menu by the string form of menu Id and YemekSepetiStokId. This acts as a left join:
        ' every menu item is kept whether or not it is mapped.
        Dim DT As DataTable = eyazdll4.SQL_TABLO_2005(sqlMenuler)

        ''Stoklar tutlacak alan
        Dim stoklar As List(Of YemekSepetiStok) = DT.ParseToClass(Of YemekSepetiStok)

        ''ilk önce restoran menüsünü al ve veritabanından bir değer geldi ise ystofk verisi ile left join yap ve stok verileriyle birleştir
        Dim menuLeftJoin = From m In Genel.yemekSepetiRestorani.RestaurantMenu _
                    Group Join stok In stoklar
                    On m.Id.ToString Equals stok.YemekSepetiStokId.ToString _
                         Into results = Group
                   Select m, results

        '' restoran menüsünü yap 
        Dim resultty = From c In menuLeftJoin
                 From result In c.results.DefaultIfEmpty(New YemekSepetiStok() With {.StokId = 0, .StokKodu = String.Empty, .StokAdi = String.Empty, .YemekSepetiStokId = String.Empty, .StokTuru = String.Empty})
                        Select New With {c.m.Id, c.m.Name, c.m.Title, c.m.Price, c.m.Description, .stkod = result.StokKodu, .stadi = result.StokAdi, .stid = result.StokId, .sttur = result.StokTuru}


        ' Unmapped items get the blank default row, so their stid is 0, which the save skips; an
        ' item matched by two mapping rows appears twice. These anonymous properties are not Key
        ' fields, so they stay writable for SetRowCellValue and are read late-bound at save.
        Dim liste = resultty.ToList

        ''Veri kaynagina ata
        Me.gridMenu.DataSource = liste

        ''Gruplansin ve sort edilsin
        Me.gridMenu.GridView1.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        ' Any earlier grouping is cleared first so each reload starts from the same layout before
        ' Title is set as the sort column and the groups are collapsed.
        Me.gridMenu.GridView1.ClearGrouping()
        Me.gridMenu.GridView1.SortInfo.ClearAndAddRange({New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gridMenu.GridView1.Columns("Title"), DevExpress.Data.ColumnSortOrder.Ascending)}, 2)
        Me.gridMenu.GridView1.CollapseAllGroups()

        Me.lblSonGuncelleme.Text = String.Format("Son güncelleme {0:dd.MM.yyyy HH:mm} ", DateTime.Now)

    End Function

    ''restoranYorumYukle
    Public Function restoranYorumYukle() As Boolean
        ' Field names here must match the members of the objects in RestaurantComments, which is
        ' assigned as the data source below.
        Me.gridYorumlar.X_Kolon_Ekle("T", 0, "Puan Id", "PointId", 50, 50, "", "", 0, 1, 0, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 1, "Takip No", "TrackingNumber", 75, 75, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 2, "Tarih", "DateX", 100, 100, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 3, "Hız", "Speed", 50, 50, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 4, "Servis", "Serving", 50, 50, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 5, "Lezzet", "Flavour", 50, 50, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 6, "Müşteri Id", "CustomerId", 50, 50, "", "", 0, 1, 0, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 7, "Müşteri Adı", "UserName", 150, 150, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 8, "Müşteri Telefonu", "UserPhoneNumber", 150, 150, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 9, "Yorum Id", "CommentId", 50, 50, "", "", 0, 1, 0, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 10, "Müşteri Yorumu", "CommentText", 300, 300, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 11, "Yorum Tür Id", "CommentType", 50, 50, "", "", 0, 1, 0, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 12, "Yorum Türü", "CommentTypeName", 100, 100, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)
        Me.gridYorumlar.X_Kolon_Ekle("T", 13, "Yorum Durumu", "CommentStatus", 100, 100, "", "", 0, 1, 1, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, F)

        ''Datasource atıyoruz yani veriyi
        Me.gridYorumlar.DataSource = Genel.yemekSepetiRestorani.RestaurantComments

        ''Ekstra basilan seyleri kaldiralim mesela footer basılan gibi seyleri
        Me.gridYorumlar.GridView1.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden

        Me.lblSonGuncelleme.Text = String.Format("Son güncelleme {0:dd.MM.yyyy HH:mm} ", DateTime.Now)

    End Function

    ''Bu alanda restoran ismine cift tiklandiginda bilgileri yenileyecek.
    Private Sub lblRestoranAdiUst_DoubleClick(sender As Object, e As EventArgs) Handles lblRestoranAdiUst.DoubleClick
        ' The three refresh calls update the shared restaurant object first; the loaders below
        ' only read from it, so they must run after these calls.
        Genel.yemekSepetiRestorani.RefreshRestaurantInfo()
        Genel.yemekSepetiRestorani.RefreshRestaurantMenu()
        Genel.yemekSepetiRestorani.RefreshRestaurantComments(Nothing, Nothing)

        ''Daha sonra ekrani yenileyelim
        restoranBilgisiYukle()

        Me.gridMenu.GridControl1.RefreshDataSource()
        Me.gridYorumlar.GridControl1.RefreshDataSource()

        restoranMenusuYukle()
        restoranYorumYukle()

        Me.lblSonGuncelleme.Text = String.Format("Son güncelleme {0:dd.MM.yyyy HH:mm} ", DateTime.Now)
        MessageBox.Show("DONE !", "")
    End Sub

    Private Sub gridMenu_XGrid_But_Click(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles gridMenu.XGrid_But_Click
        Dim frm As New STOK_Y()

        ''Aktif satir
        Dim AKTROW As Integer = Me.gridMenu.GridView1.FocusedRowHandle
        Dim rowTitle As Object = Me.gridMenu.GridView1.GetRowCellValue(AKTROW, "Title")
        ' The dialog's IsMenuAra flag is true only when the row's Title is "Menüler"; the same
        ' test decides sttur 1 or 0 when a code is typed and a_stoktur at save.
        frm.IsMenuAra = IIf(Not String.IsNullOrEmpty(rowTitle.ToString), rowTitle = "Menüler", False)

        frm.ShowDialog()

        ' Only a Tag other than "CIK" makes the cells take the dialog's values and reports the
        ' row through UpdateChangesState.
        If frm.Tag <> "CIK" Then
            Me.gridMenu.GridView1.SetRowCellValue(AKTROW, "stid", frm.ID)
            Me.gridMenu.GridView1.SetRowCellValue(AKTROW, "stadi", frm.ADI)
            Me.gridMenu.GridView1.SetRowCellValue(AKTROW, "stkod", frm.KOD)
            ' sttur is taken from the dialog's IsMenuAra as it stands after the dialog closes.
            Me.gridMenu.GridView1.SetRowCellValue(AKTROW, "sttur", IIf(frm.IsMenuAra, 1, 0))

            ' The bound anonymous row object itself is passed to UpdateChangesState.
            Dim row As Object = Me.gridMenu.GridView1.GetRow(AKTROW)
            Genel.yemekSepetiRestorani.UpdateChangesState(row, Nothing)
        End If

    End Sub

    'Durum kaydetme
    Private Sub XtraTabControl1_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles XtraTabControl1.CustomHeaderButtonClick
        Dim X As DevExpress.XtraTab.XtraTabControl = DirectCast(sender, DevExpress.XtraTab.XtraTabControl)

        ' The selected page's Name, lowercased, picks the action: the menu page saves the stock
        ' mapping, and any other page sends changes.
        If X.SelectedTabPage.Name.ToLower = "tabmenu" Then

            Dim stamam As String = String.Empty

            ' The save is one batch that deletes every mapping row, then inserts from a chain of
            ' SELECTs joined by UNION ALL, one per mapped grid row.
            stamam &= " DELETE FROM " & eyazdll4.KUL.tfrm & "men_ysstok " & vbNewLine
            stamam &= " INSERT INTO " & eyazdll4.KUL.tfrm & "men_ysstok (a_ysstokid,a_stokid,a_stoktur) " & vbNewLine

            For Each item In CType(Me.gridMenu.GridView1.DataSource, IList)

                ' Rows with stid 0 have no linked record and are left out of the insert.
                If item.stid <> 0 Then

                    ''Stok Türünü belirleme ...
                    Dim title As Object = item.Title
                    ' a_stoktur is 1 for rows titled "Menüler" and 0 otherwise, matching the two
                    ' branches the load query reads back; single quotes in the Id are doubled so
                    ' it stays inside its SQL string literal.
                    Dim isMenu As Boolean = IIf(Not String.IsNullOrEmpty(title.ToString), title = "Menüler", False)

                    If isMenu Then
                        stamam &= String.Format(" SELECT '{0}' AS a_ysstokid , {1} AS a_stokid , {2} AS a_stoktur  UNION ALL ", Replace(CStr(item.Id), "'", "''"), item.stid, 1) & vbNewLine
                    Else
                        stamam &= String.Format(" SELECT '{0}' AS a_ysstokid , {1} AS a_stokid , {2} AS a_stoktur  UNION ALL ", Replace(CStr(item.Id), "'", "''"), item.stid, 0) & vbNewLine

                    End If


                End If

            Next

            '' kesiyorum sonuncu union all ; yi
            If stamam.EndsWith(" UNION ALL " & vbNewLine) Then
                ' The last 12 characters are "UNION ALL " plus the CR LF of vbNewLine, so the
                ' batch ends with the final SELECT. If no row was mapped, nothing ends that way
                ' and the batch becomes just the DELETE, leaving the table empty instead of
                ' running an INSERT with no rows.
                stamam = stamam.Substring(0, stamam.Length - 12)
            Else
                stamam = " DELETE FROM " & eyazdll4.KUL.tfrm & "men_ysstok " & vbNewLine
            End If

            If Not eyazdll4.SQL_KOS(stamam) Then eyazdll4.MKUTU("Yemek Sepeti stok eşlemesi kaydedilirken bir hata oluştu.", "T", "Hata")

        Else
            ' The other tabs send the restaurant state and service time chosen on the first tab.
            If Not Genel.yemekSepetiRestorani.SendChanges() Then eyazdll4.MKUTU("Değişiklikler yemeksepetine gönderilemedi.", "T", "Hata")
        End If


    End Sub


    Private Sub gridMenu_XGrid_Text_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gridMenu.XGrid_Text_KeyPress

        If e.KeyChar = ChrW(13) Then
            MessageBox.Show("ENTER")
        End If

    End Sub

    Private Sub gridMenu_XGrid_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gridMenu.XGrid_CellValueChanged
        ' SetRowCellValue below raises this event again, stkod included; SW makes those nested
        ' calls return at once, so one lookup never triggers another.
        If SW Then Exit Sub

        ' Only edits to the stock code cell start a lookup; the Title test chooses between the
        ' stok table and men_menumas, as in the load query.
        If e.Column.Name = "stkod" Then

            Dim IsMenuAra As Boolean = False
            Dim title As Object = Me.gridMenu.GridView1.GetRowCellValue(e.RowHandle, "Title")
            IsMenuAra = IIf(Not String.IsNullOrEmpty(title.ToString), title = "Menüler", False)

            Dim sqlString As String
            Dim reader As New DataTable

            If Not IsMenuAra Then
                sqlString = ""
                sqlString = "SELECT a_id,a_adi , a_kod , a_tur"
                sqlString &= " FROM " & eyazdll4.KUL.tfrm & "stok"
                sqlString &= " WHERE a_kod ='" & Replace(eyazdll4.NULA(Me.gridMenu, e.RowHandle, "stkod"), "'", "''") & "'"
            Else

                sqlString = ""
                sqlString = "SELECT a_kod,  a_adi, "
                sqlString &= "a_id  FROM " & eyazdll4.KUL.tfrm & "men_menumas  "
                sqlString &= " WHERE a_kod ='" & Replace(eyazdll4.NULA(Me.gridMenu, e.RowHandle, "stkod"), "'", "''") & "'"
            End If

            ' The cells are filled from the first result row, and the code cell is rewritten with
            ' the stored a_kod.
            reader = eyazdll4.SQL_TABLO(sqlString, "T", False, False, False)

            SW = True

            Me.gridMenu.GridView1.SetRowCellValue(e.RowHandle, "stid", eyazdll4.NULN(reader, 0, "a_id"))
            Me.gridMenu.GridView1.SetRowCellValue(e.RowHandle, "stadi", eyazdll4.NULA(reader, 0, "a_adi"))
            Me.gridMenu.GridView1.SetRowCellValue(e.RowHandle, "stkod", eyazdll4.NULA(reader, 0, "a_kod"))
            Me.gridMenu.GridView1.SetRowCellValue(e.RowHandle, "sttur", IIf(IsMenuAra, 1, 0))


            SW = False
        End If
    End Sub

    Private Sub YemekSepetiOzet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        eyazdll4.Lisan_Yukle(eyazdll4.B_PRJ, Me)
    End Sub

End Class
