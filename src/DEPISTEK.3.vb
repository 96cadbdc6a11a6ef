' Keeps a document's detail lines in step between the XGrid2 grid and the depistdet table, whose
' name takes the KUL.tper prefix. Adding or editing a line looks the code up in the shared
' ST_KART, prices it from a price list or FIYAT_BUL, fills the grid row, recalculates the row and
' the total label, and then writes the row with an INSERT or an UPDATE built as text. Rows are
' keyed by the document id in K_ID and the a_sira line number. ST_KART.SKART is read straight
' after each BUL call, so a lookup must always come before those reads. The row arithmetic derives
' base quantity and price from the sub-unit quantity, price and multiplier.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports eyaz.eyazdll4
Partial Public Class DEPISTEK
    Inherits System.Windows.Forms.Form

    Sub Grid2_Yukle()

        Dim sb_font As Font = New Font("Arial", 8, FontStyle.Bold)

        ' The numbered argument runs 0 to 15 in call order. The field names given here (a_stok_id,
        ' a_sira, sbrmmik, sbrmcarp and so on) are the names the other methods read and write with
        ' X_NULN, X_NULD and SetRowCellValue, so renaming one here breaks those methods.
        XGrid2.X_Kolon_Ekle("T", 0, "Sira", "a_sira", 80, 10, "", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("T", 1, "Stok Id", "a_stok_id", 80, 10, "", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("BT", 2, "Stok Kodu", "a_kod", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("T", 3, "Stok Adı", "a_adi", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("HM", 4, "İ.Miktar", "sbrmmik", 100, 20, "0", "##,###.#0", 4, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("T", 5, "İ.Birim", "sabirim", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        ' The value must be exactly "Hayır" for the price column to get the same "T"/True settings
        ' as the other computed columns. Any other value gives it the "HM"/False settings of the
        ' sub-unit quantity column at position 4.
        If KUL.PRM_EHa_ffiyat = "Hayır" Then
            XGrid2.X_Kolon_Ekle("T", 6, "İ.Br.Fiyat", "sbrmfiy", 100, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        Else
            XGrid2.X_Kolon_Ekle("HM", 6, "İ.Br.Fiyat", "sbrmfiy", 100, 20, "0", "##,###.#0", 4, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        End If
        XGrid2.X_Kolon_Ekle("T", 7, "Tutar", "a_tutar", 100, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("T", 8, "Ana Miktar", "a_miktar", 100, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)

        XGrid2.X_Kolon_Ekle("T", 9, "Ana Birim", "a_birim", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("T", 10, "AnaBr.Fiyat", "a_fiyat", 100, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)

        XGrid2.X_Kolon_Ekle("T", 11, "Çarpan", "sbrmcarp", 100, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)

        XGrid2.X_Kolon_Ekle("T", 12, "Kapanan", "a_kapamik", 100, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("T", 13, "Kalan", "a_kalan", 100, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("T", 14, "Açıklama", "a_sack", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)
        XGrid2.X_Kolon_Ekle("T", 15, "Önerilen Miktar", "a_oneri", 100, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, sb_font)

        ' Called only after all sixteen columns exist. The view options that follow are applied to
        ' the grid it builds.
        XGrid2.X_Tasarim_Yukle()
        XGrid2.GridView1.OptionsView.ShowGroupPanel = False
        XGrid2.GridView1.OptionsView.EnableAppearanceEvenRow = True
        XGrid2.GridView1.RowHeight = 25

    End Sub

    ''' <summary>
    ''' These event hooks have empty bodies, so key, focus, click and grid-cell events that arrive
    ''' here change nothing on this form.
    ''' </summary>
    Sub EYAZ_KeyPress(Ad As String, Sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)

    End Sub
    Sub EYAZ_KeyDown(Ad As String, Sender As System.Object, e As System.Windows.Forms.KeyEventArgs)

    End Sub
    Sub EYAZ_GotFocus(Ad As String, sender As System.Object, e As System.EventArgs)

    End Sub


    Sub EYAZ_LostFocus(Ad As String, sender As System.Object, e As System.EventArgs)

    End Sub

    Sub EYAZ_GridTusBas(e As System.Windows.Forms.KeyEventArgs, H As System.Windows.Forms.DataGridViewCell)
    End Sub

    Sub EYAZ_GridKirilim(H As DataGridViewCell)
    End Sub

    Sub EYAZ_GridHucreClick(H As DataGridViewCell)
    End Sub

    Sub EYAZ_GridEnter(H As DataGridViewCell)
    End Sub
    Sub EYAZ_Click(Ad As String, sender As Object, e As System.EventArgs)

    End Sub
    Sub EYAZ_GridTus(e As System.Windows.Forms.Keys, H As System.Windows.Forms.DataGridViewCell)

    End Sub
    Sub EYAZ_GridHucreYeri(H As DataGridViewCell)


    End Sub


    ''' <summary>
    ''' Both arguments are ignored. The call only refreshes the total label through
    ''' T_TOPLAM_HESAPLA.
    ''' </summary>
    Sub SATIR_HESAPLA(SATIR As Integer, KDV_DH As String)

        T_TOPLAM_HESAPLA()

    End Sub


    ''' <summary>
    ''' Re-points an existing grid row at the stock code KOD and saves it with an UPDATE on the same
    ''' a_id/a_sira. Quantities are reset only when the stock id actually changes.
    ''' </summary>
    Sub T_kalem_duzelt(Satirx As Integer, KOD As String)

        Dim sonfiyat As Double = 0.0
        Dim DA As Integer
        Dim KCL As String = ""
        Dim melik As Long = 0
        DA = 0

        DA = Satirx

        ' When the code is unknown, the user may create the card in a STOK_A dialog with the code
        ' prefilled in both boxes. If the code is still unknown afterwards, or the user declines,
        ' the row's stored a_stok_id is looked up instead and its code is written back into a_kod,
        ' undoing the edit without saving.
        If ST_KART.BUL(KOD) = False Then
            If SORU("Dikkat", "Stok kaydı bulunamadı. Yeni bir tane açılsın mı ?", "EH") = XL_Evet Then
                Dim SKARTX As New STOK_A
                SKARTX.TextBox1.Text = KOD
                SKARTX.TextBox2.Text = KOD
                SKARTX.ShowDialog()
                If ST_KART.BUL(KOD) = False Then
                    melik = XGrid2.X_NULN(Satirx, "a_stok_id")
                    ST_KART.BUL(melik)
                    XGrid2.GridView1.SetRowCellValue(Satirx, "a_kod", ST_KART.SKART.S01_kod)
                    XGrid2.Focus()
                    Exit Sub
                End If
            Else
                melik = XGrid2.X_NULN(Satirx, "a_stok_id")
                ST_KART.BUL(melik)
                XGrid2.GridView1.SetRowCellValue(Satirx, "a_kod", ST_KART.SKART.S01_kod)
                XGrid2.Focus()
                Exit Sub
            End If

        End If


        Dim A_FLISTE As Boolean

        If ST_KART.SKART.S16_fliste = "E" Then
            A_FLISTE = True
        Else
            A_FLISTE = False
        End If

        ' A card flagged "E" is priced from its own price list (S18_sfliste) by stock id. Any
        ' other flag value prices it through FIYAT_BUL, using the date in TbTarih3.
        If A_FLISTE Then

            sonfiyat = FIYAT_BUL_Liste(Val(ST_KART.SKART.S18_sfliste), Val(ST_KART.SKART.S00_id), "S")

        Else
            sonfiyat = FIYAT_BUL(ST_KART.SKART.S12_son.ToString, ST_KART.SKART.S01_kod, "0", TbTarih3.TextBox1.Text, True)
        End If

        ' Retyping the code of the stock the row already holds leaves quantity, closed amount and
        ' unit fields untouched. A new stock resets the row to one base unit with multiplier 1, so
        ' the sub-unit fields equal the base ones.
        If XGrid2.X_NULN(DA, "a_stok_id") <> Val(ST_KART.SKART.S00_id) Then

            XGrid2.GridView1.SetRowCellValue(DA, "a_stok_id", ST_KART.SKART.S00_id)
            XGrid2.GridView1.SetRowCellValue(DA, "a_kod", ST_KART.SKART.S01_kod)
            XGrid2.GridView1.SetRowCellValue(DA, "a_adi", ST_KART.SKART.S02_adi)
            XGrid2.GridView1.SetRowCellValue(DA, "a_miktar", 1)
            XGrid2.GridView1.SetRowCellValue(DA, "a_birim", ST_KART.SKART.S03_birim)
            XGrid2.GridView1.SetRowCellValue(DA, "a_fiyat", sonfiyat)
            XGrid2.GridView1.SetRowCellValue(DA, "a_kapamik", 0)
            XGrid2.GridView1.SetRowCellValue(DA, "a_kalan", 1)
            XGrid2.GridView1.SetRowCellValue(DA, "a_tutar", sonfiyat)

            XGrid2.GridView1.SetRowCellValue(DA, "sbrmmik", 1)
            XGrid2.GridView1.SetRowCellValue(DA, "sabirim", ST_KART.SKART.S03_birim)
            XGrid2.GridView1.SetRowCellValue(DA, "sbrmfiy", sonfiyat)
            XGrid2.GridView1.SetRowCellValue(DA, "sbrmcarp", 1)

        End If


        ' For a new stock priced 12.5 this gives a_miktar 1×1=1, a_fiyat 12.5/1=12.5, a_tutar 12.5
        ' and a_kalan 1−0=1, before the total is re-summed.
        T_KALEM_HESAPLA(Satirx, "H")


        T_TOPLAM_HESAPLA()

        ' Writes the row's current values back. Text fields have single quotes doubled, and the
        ' modifier columns get the current user and the TTAR date plus the short time.
        KCL = "" 'Update
        KCL = "Update " & KUL.tper & "depistdet"
        KCL = KCL & " SET "
        KCL = KCL & " a_stok_id  =  " & XGrid2.X_NULN(Satirx, "a_stok_id") & ", "
        KCL = KCL & " a_miktar   =  " & XGrid2.X_NULD(Satirx, "a_miktar") & ", "
        KCL = KCL & " a_kapamik  =  " & XGrid2.X_NULD(Satirx, "a_kapamik") & ", "
        KCL = KCL & " a_fiyat    =  " & XGrid2.X_NULD(Satirx, "a_fiyat") & ", "

        KCL = KCL & " a_tutar    =  " & XGrid2.X_NULD(Satirx, "a_tutar") & ", "
        KCL = KCL & " a_sack     = N'" & Replace(XGrid2.X_NULA(Satirx, "a_sack"), "'", "''") & "', "
        KCL = KCL & " a_sbrm     = N'" & Replace(XGrid2.X_NULA(Satirx, "sabirim"), "'", "''") & "', "
        KCL = KCL & " a_sbrmcrp  =  " & XGrid2.X_NULD(Satirx, "sbrmcarp") & ", "
        KCL = KCL & " a_sbrmmik  =  " & XGrid2.X_NULD(Satirx, "sbrmmik") & ", "
        KCL = KCL & " a_sbrmfiy  =  " & XGrid2.X_NULD(Satirx, "sbrmfiy") & ", "

        KCL = KCL & " a_muser    =  " & Val(KUL.KOD) & " ,"
        KCL = KCL & " a_mdate    = N'" & TTAR.TR2UK(TTAR.TARIH) & "' ,"
        KCL = KCL & " a_mtime    = N'" & TTAR.TR2UK(TTAR.TARIH) & " " & Now.ToShortTimeString & "' "
        KCL = KCL & " WHERE a_id = " & Val(K_ID.Text) & " AND a_sira = " & XGrid2.X_NULN(Satirx, "a_sira") & ""

        ' The document totals are refreshed only when SQL_KOS reports success.
        If SQL_KOS(KCL) Then

            belge_toplam()

        End If

    End Sub

    ''' <summary>
    ''' Fills grid row Satirx for stock code KOD and quantity Miktar, then inserts it under a new
    ''' line number. Package stocks then add one further row for each of their parts.
    ''' </summary>
    Sub T_kalem_ekle(Satirx As Integer, KOD As String, Miktar As Double)

        Dim sorgu As String
        Dim DT As New DataTable

        Dim DA As Integer = 0
        Dim satir_sira As Long = 0
        Dim sonfiyat As Double = 0

        Dim stok As Long = 0
        Dim SKARTX As STOK_A

        Dim STK_MOD As Long = 0


        'Satirx: grid satır index değeri
        DA = Satirx
        ' An empty code exits with no prompt and no change. For an unknown non-empty code, the
        ' row's code cell is cleared unless the lookup succeeds after the optional STOK_A dialog,
        ' whatever the user answered.
        If ST_KART.BUL(KOD) = False Then

            If KOD <> "" Then


                If SORU("Dikkat", "Stok kaydı bulunamadı. Yeni bir tane açılsın mı ?", "EH") = XL_Evet Then
                    SKARTX = New STOK_A
                    SKARTX.TextBox1.Text = KOD
                    SKARTX.TextBox2.Text = KOD
                    SKARTX.ShowDialog()
                End If
                If ST_KART.BUL(KOD) = False Then
                    XGrid2.GridView1.SetRowCellValue(Satirx, "a_kod", "")
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If


        ' On a document not yet saved, the header is saved first through EVRAK_EKLE, and the line
        ' is abandoned if that fails.
        If KKON.Text = X_YENI_KAYIT Then
            If EVRAK_EKLE() = False Then Exit Sub
        End If

        sorgu = "" 'satır nosunu almak için 
        sorgu = "SELECT MAX(a_sira) AS EBID"
        sorgu = sorgu & " FROM " & KUL.tper & "depistdet"
        sorgu = sorgu & " WHERE (a_id = " & Val(K_ID.Text) & ")"
        DT = SQL_TABLO(sorgu, "Y", False, False, False)

        satir_sira = NULN(DT, 0, "EBID") + 1

        Dim A_FLISTE As Boolean
        If ST_KART.SKART.S16_fliste = "E" Then
            A_FLISTE = True
        Else
            A_FLISTE = False
        End If

        If A_FLISTE Then
            sonfiyat = FIYAT_BUL_Liste(Val(ST_KART.SKART.S18_sfliste), Val(ST_KART.SKART.S00_id), "S")
        Else
            sonfiyat = FIYAT_BUL(ST_KART.SKART.S12_son.ToString, ST_KART.SKART.S01_kod, "0", TbTarih3.TextBox1.Text, True)
        End If

        ' SW is raised while cells are set from code and lowered before T_KALEM_HESAPLA, which
        ' raises and lowers it again itself.
        SW = True
        XGrid2.GridView1.SetRowCellValue(DA, "a_stok_id", ST_KART.SKART.S00_id)
        XGrid2.GridView1.SetRowCellValue(DA, "a_kod", ST_KART.SKART.S01_kod)
        XGrid2.GridView1.SetRowCellValue(DA, "a_adi", ST_KART.SKART.S02_adi)
        XGrid2.GridView1.SetRowCellValue(DA, "a_miktar", Miktar)
        XGrid2.GridView1.SetRowCellValue(DA, "a_birim", ST_KART.SKART.S03_birim)
        XGrid2.GridView1.SetRowCellValue(DA, "a_fiyat", sonfiyat)
        XGrid2.GridView1.SetRowCellValue(DA, "a_tutar", sonfiyat * Miktar)
        XGrid2.GridView1.SetRowCellValue(DA, "a_kapamik", 0)
        XGrid2.GridView1.SetRowCellValue(DA, "a_kalan", Miktar)
        XGrid2.GridView1.SetRowCellValue(DA, "a_sira", satir_sira)

        XGrid2.GridView1.SetRowCellValue(DA, "sbrmmik", Miktar)
        XGrid2.GridView1.SetRowCellValue(DA, "sabirim", ST_KART.SKART.S03_birim)
        XGrid2.GridView1.SetRowCellValue(DA, "sbrmfiy", sonfiyat)
        XGrid2.GridView1.SetRowCellValue(DA, "sbrmcarp", 1)

        ' S99_Nerede_Buldun selects where the code matched. A match on a unit-1 or unit-2 barcode
        ' takes that unit's name, price and multiplier as the sub-unit fields. Any other match
        ' keeps the base unit with multiplier 1.
        Select Case ST_KART.SKART.S99_Nerede_Buldun

            Case "a_1brmbar" : sonfiyat = sonfiyat * ST_KART.SKART.S25_a_1brmcar : XGrid2.GridView1.SetRowCellValue(DA, "sbrmmik", Miktar) : XGrid2.GridView1.SetRowCellValue(DA, "sabirim", ST_KART.SKART.S24_a_1birim) : XGrid2.GridView1.SetRowCellValue(DA, "sbrmfiy", ST_KART.SKART.S27_a_1brmfiy) : XGrid2.GridView1.SetRowCellValue(DA, "sbrmcarp", ST_KART.SKART.S25_a_1brmcar)
            Case "a_2brmbar" : sonfiyat = sonfiyat * ST_KART.SKART.S30_a_2brmcar : XGrid2.GridView1.SetRowCellValue(DA, "sbrmmik", Miktar) : XGrid2.GridView1.SetRowCellValue(DA, "sabirim", ST_KART.SKART.S29_a_2birim) : XGrid2.GridView1.SetRowCellValue(DA, "sbrmfiy", ST_KART.SKART.S32_a_2brmfiy) : XGrid2.GridView1.SetRowCellValue(DA, "sbrmcarp", ST_KART.SKART.S30_a_2brmcar)
            Case Else : XGrid2.GridView1.SetRowCellValue(DA, "sbrmmik", Miktar) : XGrid2.GridView1.SetRowCellValue(DA, "sabirim", ST_KART.SKART.S03_birim) : XGrid2.GridView1.SetRowCellValue(DA, "sbrmfiy", sonfiyat) : XGrid2.GridView1.SetRowCellValue(DA, "sbrmcarp", 1)

        End Select
        SW = False
        ' For example, Miktar 2 matched on a unit barcode with multiplier 12 and unit price 60
        ' becomes a_miktar 2×12=24, a_fiyat 60/12=5 and a_tutar 24×5=120.
        T_KALEM_HESAPLA(Satirx, "H")

        T_TOPLAM_HESAPLA()


        Genel.BAS_BILGI(ST_KART.SKART.S01_kod, Label45, 0)



        ' The closed and reckoned quantities start at 0 and the note starts empty. Creator and
        ' modifier fields both receive the current user, date and short time.
        sorgu = ""
        sorgu = "INSERT INTO " & KUL.tper & "depistdet"
        sorgu = sorgu & " (a_id, a_sira, a_stok_id, a_miktar, a_fiyat, a_tutar, a_kapamik, a_hesmik, a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy, a_sack, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime) "
        sorgu = sorgu & " Select "
        sorgu = sorgu & " " & Val(K_ID.Text) & " as a_id,"
        sorgu = sorgu & " " & satir_sira & " as a_sira,"
        sorgu = sorgu & " " & XGrid2.X_NULN(Satirx, "a_stok_id") & " as a_stok_id," 'stok_id
        sorgu = sorgu & " " & XGrid2.X_NULD(Satirx, "a_miktar") & " as a_miktar,"           'miktar 
        sorgu = sorgu & " " & XGrid2.X_NULD(Satirx, "a_fiyat") & " as a_fiyat,"           'fiyat
        sorgu = sorgu & " " & XGrid2.X_NULD(Satirx, "a_tutar") & " as a_tutar,"           'toplam tutar
        sorgu = sorgu & " " & 0 & " as a_kapamik,"
        sorgu = sorgu & " " & 0 & " as a_hesmik,"
        sorgu = sorgu & " N'" & Replace(XGrid2.X_NULA(Satirx, "sabirim"), "'", "''") & "' as a_sbrm,"
        sorgu = sorgu & " " & XGrid2.X_NULD(Satirx, "sbrmcarp") & " as a_sbrmcrp,"
        sorgu = sorgu & " " & XGrid2.X_NULD(Satirx, "sbrmmik") & " as a_sbrmmik,"
        sorgu = sorgu & " " & XGrid2.X_NULD(Satirx, "sbrmfiy") & " as a_sbrmfiy,"
        sorgu = sorgu & " N'" & "" & "' as a_sack,"           'açıklama
        sorgu = sorgu & " " & Val(KUL.KOD) & " as a_cuser,"           'işlemi yapan kullanıcı
        sorgu = sorgu & " N'" & TTAR.TR2UK(TTAR.TARIH) & "' as a_cdate,"           'tarihi
        sorgu = sorgu & " N'" & TTAR.TR2UK(TTAR.TARIH) & " " & Now.ToShortTimeString & "' as a_ctime,"           'saati
        sorgu = sorgu & " " & Val(KUL.KOD) & " as a_muser,"           'işlemi yapan kullanıcı
        sorgu = sorgu & " N'" & TTAR.TR2UK(TTAR.TARIH) & "' as a_mdate,"           'tarihi
        sorgu = sorgu & " N'" & TTAR.TR2UK(TTAR.TARIH) & " " & Now.ToShortTimeString & "' as a_mtime "           'saati

        If SQL_KOS(sorgu) Then

            belge_toplam()

            ' Package items get their extra handling only after the line insert has succeeded:
            ' each part follows as a line of its own, in the package's quantity.
            If ST_KART.SKART.S14_tur = "PAKET" Then

                ' Each part gets a fresh grid row and a recursive T_kalem_ekle on the last row
                ' index, with the part quantity scaled by the package quantity. For example, 3
                ' packages holding 2 of a part add a line of 6. The part rows are read once,
                ' before the loop starts, so the recursive calls overwriting ST_KART do not change
                ' the list.
                For Each PARCA As DataRow In paket_stok(ST_KART.SKART.S00_id).Rows
                    XGrid2.GridView1.AddNewRow()
                    T_kalem_ekle(XGrid2.RowCount - 1, PARCA("a_kod"), Miktar * PARCA("a_mik"))
                Next

            End If
        End If
    End Sub


    ''' <summary>
    ''' Derives a row's base quantity, base price, amount and remaining quantity from its sub-unit
    ''' fields. KDV_DH is not used, and negative row indexes are ignored.
    ''' </summary>
    Sub T_KALEM_HESAPLA(SATIR As Integer, KDV_DH As String)

        If SATIR < 0 Then Exit Sub

        SW = True

        ' A row with no stock id is zeroed with multiplier 1, so the division below gives 0/1
        ' rather than 0/0.
        If XGrid2.X_NULN(SATIR, "a_stok_id") = 0 Then

            XGrid2.GridView1.SetRowCellValue(SATIR, "a_miktar", 0)
            XGrid2.GridView1.SetRowCellValue(SATIR, "a_fiyat", 0)
            XGrid2.GridView1.SetRowCellValue(SATIR, "sbrmmik", 0)
            XGrid2.GridView1.SetRowCellValue(SATIR, "sbrmcarp", 1)
            XGrid2.GridView1.SetRowCellValue(SATIR, "sbrmfiy", 0)

        End If

        ' Base quantity is sub-unit quantity times multiplier, and base price is sub-unit price
        ' divided by multiplier. The amount is therefore the sub-unit quantity times the sub-unit
        ' price.
        XGrid2.GridView1.SetRowCellValue(SATIR, "a_miktar", XGrid2.X_NULD(SATIR, "sbrmmik") * XGrid2.X_NULD(SATIR, "sbrmcarp"))
        XGrid2.GridView1.SetRowCellValue(SATIR, "a_fiyat", XGrid2.X_NULD(SATIR, "sbrmfiy") / XGrid2.X_NULD(SATIR, "sbrmcarp"))

        Dim A_MIKTAR, A_FIYAT, A_TUTAR As Double

        A_MIKTAR = XGrid2.X_NULD(SATIR, "a_miktar")
        A_FIYAT = XGrid2.X_NULD(SATIR, "a_fiyat")

        A_TUTAR = A_MIKTAR * A_FIYAT


        XGrid2.GridView1.SetRowCellValue(SATIR, "a_tutar", A_TUTAR)
        ' Remaining is base quantity minus the closed quantity. For example, 24 with 10 closed
        ' leaves 14.
        XGrid2.GridView1.SetRowCellValue(SATIR, "a_kalan", XGrid2.X_NULD(SATIR, "a_miktar") - XGrid2.X_NULD(SATIR, "a_kapamik"))

        SW = False

    End Sub
    ''' <summary>
    ''' Sums a_tutar over every grid row, passes the sum through kurus with 2, and shows it in
    ''' Label5.
    ''' </summary>
    Sub T_TOPLAM_HESAPLA()

        Dim TOPLAM As Double
        Dim a As Integer

        With XGrid2
            For a = 0 To .RowCount - 1
                TOPLAM = TOPLAM + .X_NULD(a, "a_tutar")
            Next
        End With

        ' The format always shows at least two decimals and groups thousands. For example, 1234.5
        ' displays as 1,234.50, with separators following the current culture.
        TOPLAM = kurus(TOPLAM, 2)
        Label5.Text = Format(TOPLAM, "##,##0.#0######")

    End Sub


    ''' <summary>
    ''' Deletes only the stored line matching the document id and the row's a_sira. The grid, the
    ''' total label and belge_toplam are not touched here, whatever SQL_KOS returns.
    ''' </summary>
    Sub T_kalem_sil(Satirx As Integer)
        Dim KCL As String = ""

        KCL = ""
        KCL = "DELETE FROM " & KUL.tper & "depistdet"
        KCL = KCL & " WHERE a_id = " & Val(K_ID.Text) & " AND a_sira = " & XGrid2.X_NULN(Satirx, "a_sira") & ""


        If SQL_KOS(KCL) Then


        End If

    End Sub

End Class
