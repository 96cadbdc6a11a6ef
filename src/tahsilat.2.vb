' Part of the tahsilat form: it loads order lines into two grids, shows their totals, and prepares
' the form when it opens. On load, the title is built from MAID and ADID and the columns of both
' grids are defined. adisyon_yukle then fills DGV1 from men_adisyong for table MAID, and SEC marks
' every loaded row. odenecek_yukle fills DGV2 from men_adskapat for a given a_adno in the same
' way. Settings read from psis decide whether the points panel is shown; after that, Button1 and
' Button3 are clicked in code and language texts are applied. KUL.tfrm is prefixed to every table
' name except tbl_user.
Imports eyaz.eyazdll4
Partial Public Class tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DGV1 with men_adisyong rows whose a_mid equals MAID, joined to stok for the product
    ''' name and to tbl_user for the user name, sorted by product name. It then writes the sum of
    ''' a_tut for the same MAID into Label18. The inner joins drop any line whose a_sid or a_userid
    ''' has no match, but the SUM query reads men_adisyong alone, so the label can differ from the
    ''' sum of the grid rows.
    ''' </summary>
    Public Sub adisyon_yukle()
        Dim SRG As String = ""
        Dim ADT As New DataTable

        SRG = ""
        ' a_sec comes back as 0 for every row, so the selection column starts unset until SEC
        ' changes it. a_yildiz is a constant single space that only gives the grid a column to
        ' bind.
        SRG = "SELECT 0 as a_sec, " & KUL.tfrm & "men_adisyong.a_mid, " & KUL.tfrm & "men_adisyong.a_sira, " & KUL.tfrm & "men_adisyong.a_sid, " & KUL.tfrm & "stok.a_adi AS a_adi,"
        SRG = SRG & " " & KUL.tfrm & "men_adisyong.a_mik, " & KUL.tfrm & "men_adisyong.a_brf, " & KUL.tfrm & "men_adisyong.a_tarih, " & KUL.tfrm & "men_adisyong.a_saat, " & KUL.tfrm & "men_adisyong.a_not,"
        SRG = SRG & " " & KUL.tfrm & "men_adisyong.a_tut, tbl_user.a_adi AS padi, tbl_user.a_id AS a_userid "
        SRG = SRG & " , ' ' As a_yildiz, " & KUL.tfrm & "men_adisyong.a_svkperid"

        SRG = SRG & " FROM " & KUL.tfrm & "stok INNER JOIN"
        SRG = SRG & " " & KUL.tfrm & "men_adisyong ON " & KUL.tfrm & "stok.a_id = " & KUL.tfrm & "men_adisyong.a_sid INNER JOIN"
        SRG = SRG & " tbl_user ON " & KUL.tfrm & "men_adisyong.a_userid = tbl_user.a_id"
        ' MAID is placed into the SQL text unquoted, so it must hold a numeric value for the query
        ' to parse.
        SRG = SRG & " WHERE(" & KUL.tfrm & "men_adisyong.a_mid = " & MAID & ")"
        SRG = SRG & " ORDER BY " & KUL.tfrm & "stok.a_adi"

        ADT = SQL_TABLO(SRG, "abc", False, True, False)
        DGV1.DataSource = ADT

        SRG = ""
        SRG = "SELECT SUM(a_tut) AS toplam"
        SRG = SRG & " FROM " & KUL.tfrm & "men_adisyong"
        SRG = SRG & " WHERE(a_mid = " & MAID & ")"

        ' Without GROUP BY, this SUM query returns one row even when no lines match MAID.
        ADT = SQL_TABLO(B_SQL, SRG, "T", False, False, False)
        If (ADT.Rows.Count > 0) Then
            ' Text gets the formatted total and Tag keeps the unformatted value. With the pattern
            ' ##,###.#0, 1234.5 shows as 1,234.50 under comma grouping and dot decimal, and 0
            ' shows as .00.
            Label18.Text = Format(NULD(ADT, 0, "toplam"), "##,###.#0")
            Label18.Tag = NULD(ADT, 0, "toplam")
        Else
            Label18.Text = Format(0, "##,###.#0")
            Label18.Tag = 0
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as adisyon_yukle, but for men_adskapat rows whose a_adno equals ADNO. The rows
    ''' feed DGV2 and also carry a_adid, a_adsira and a_adno. The total is written to both Label1
    ''' and Label8.
    ''' </summary>
    Public Sub odenecek_yukle(ADNO As String)
        Dim SRG As String = ""
        Dim ADT As New DataTable
        Dim i_pro As Integer = 0
        ' Doubling each single quote keeps any quote in ADNO inside the quoted SQL literal. Both
        ' queries below use this escaped copy, not ADNO itself.
        Dim ADNO_SQL As String = Replace(ADNO, "'", "''")

        SRG = ""
        SRG = "SELECT 0 as a_sec, " & KUL.tfrm & "men_adskapat.a_adid, " & KUL.tfrm & "men_adskapat.a_adsira, " & KUL.tfrm & "men_adskapat.a_adno, " & KUL.tfrm & "men_adskapat.a_mid, " & KUL.tfrm & "men_adskapat.a_sira, " & KUL.tfrm & "men_adskapat.a_sid, " & KUL.tfrm & "stok.a_adi AS a_adi,"
        SRG = SRG & " " & KUL.tfrm & "men_adskapat.a_mik, " & KUL.tfrm & "men_adskapat.a_brf, " & KUL.tfrm & "men_adskapat.a_tarih, " & KUL.tfrm & "men_adskapat.a_saat, " & KUL.tfrm & "men_adskapat.a_not,"
        SRG = SRG & " " & KUL.tfrm & "men_adskapat.a_tut, tbl_user.a_adi AS padi, tbl_user.a_id AS a_userid"
        SRG = SRG & " , ' ' As a_yildiz , " & KUL.tfrm & "men_adskapat.a_svkperid"
        SRG = SRG & " FROM " & KUL.tfrm & "stok INNER JOIN"
        SRG = SRG & " " & KUL.tfrm & "men_adskapat ON " & KUL.tfrm & "stok.a_id = " & KUL.tfrm & "men_adskapat.a_sid INNER JOIN"
        SRG = SRG & " tbl_user ON " & KUL.tfrm & "men_adskapat.a_userid = tbl_user.a_id"
        SRG = SRG & " WHERE(" & KUL.tfrm & "men_adskapat.a_adno = '" & ADNO_SQL & "')"
        SRG = SRG & " ORDER BY " & KUL.tfrm & "stok.a_adi"
        ADT = SQL_TABLO(SRG, "abc", False, True, False)
        DGV2.DataSource = ADT

        SRG = ""
        SRG = "SELECT SUM(a_tut) AS toplam"
        SRG = SRG & " FROM " & KUL.tfrm & "men_adskapat"
        SRG = SRG & " WHERE(a_adno = '" & ADNO_SQL & "')"

        ADT = SQL_TABLO(B_SQL, SRG, "T", False, False, False)
        ' When the total row exists, both labels get text and Tag. Otherwise Label8 and both Tags
        ' are set to zero, while Label1.Text keeps whatever it showed before.
        If (ADT.Rows.Count > 0) Then
            Label1.Text = Format(NULD(ADT, 0, "toplam"), "##,###.#0")
            Label1.Tag = NULD(ADT, 0, "toplam")
            Label8.Text = Format(NULD(ADT, 0, "toplam"), "##,###.#0")
            Label8.Tag = NULD(ADT, 0, "toplam")
        Else
            Label8.Text = Format(0, "##,###.#0")
            Label8.Tag = 0
            Label1.Tag = 0
        End If
    End Sub

    ''' <summary>
    ''' Every close request is cancelled, so this form stays open whenever closing is attempted.
    ''' </summary>
    Private Sub tahsilat_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' adisyon_yukle must run before SEC, because SEC walks the rows already bound to DGV1. The
    ''' points settings are read before Button1 is clicked and PUAN_GOSTER runs, so both see the
    ''' current PUAN value.
    ''' </summary>
    Private Sub tahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SRG As String = ""
        Dim ADT As New DataTable

        ' The title starts with a_kod from the men_masa row whose a_id equals MAID, followed by
        ' ADID.
        Me.Text = VT_BILGI(KUL.tfrm & "men_masa", "a_id", "a_kod", MAID) & " Nolu Masanın  " & ADID & " Nolu Adisyonu"

        Dim Ayar As New IZGARA2
        Dim Ayarf As New Font("Arial", 10, FontStyle.Regular)

        With Ayar
            ' The fifth argument of each call repeats a column name or alias from adisyon_yukle's
            ' SELECT, so the two lists must be changed together.
            Call .Kolon_Ekle(DGV1, "CH", 0, "Seçim", "a_sec", 30, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 1, "Masa Id", "a_mid", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 2, "Sıra Id", "a_sira", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 3, "Ürün Id", "a_sid", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 4, "Ürün Adı", "a_adi", 210, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 5, "Miktar", "a_mik", 40, "", "", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 6, "Brm.Fiyat", "a_brf", 60, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 7, "Tutar", "a_tut", 70, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 8, "Kullanıcı Id", "a_userid", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 9, "Kullanıcı Adı", "padi", 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 10, "Tarih", "a_tarih", 70, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 11, "Saat", "a_saat", 70, "", "HH:mm:ss", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 12, "Notlar", "a_not", 200, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 13, "Yıldız", "a_yildiz", 50, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV1, "T", 14, "Sorumlu", "a_svkperid", 10, "", "", 0, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            DGV1.RowTemplate.Height = 40
        End With

        Dim Ayar1 As New IZGARA2
        Dim Ayarf1 As New Font("Arial", 10, FontStyle.Regular)

        With Ayar1
            ' The fifth arguments here match the names and aliases in odenecek_yukle's SELECT,
            ' including a_adid, a_adsira and a_adno, which DGV1 does not use.
            Call .Kolon_Ekle(DGV2, "CH", 0, "Seçim", "a_sec", 30, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 1, "Adisyon Id", "a_adid", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 2, "Adisyon sira", "a_adsira", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 3, "Masa Id", "a_mid", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 4, "Sıra Id", "a_sira", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 5, "Ürün Id", "a_sid", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 6, "Adisyon No", "a_adno", 40, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 7, "Ürün Adı", "a_adi", 210, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 8, "Miktar", "a_mik", 40, "", "", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 9, "Brm.Fiyat", "a_brf", 60, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 10, "Tutar", "a_tut", 70, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 11, "Kullanıcı Id", "a_userid", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 12, "Kullanıcı Adı", "padi", 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 13, "Tarih", "a_tarih", 70, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 14, "Saat", "a_saat", 70, "", "HH:mm:ss", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 15, "Notlar", "a_not", 200, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf1)
            Call .Kolon_Ekle(DGV2, "T", 16, "Yıldız", "a_yildiz", 50, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            Call .Kolon_Ekle(DGV2, "T", 16, "Sorumlu", "a_svkperid", 10, "", "", 0, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Ayarf)
            DGV2.RowTemplate.Height = 40
        End With


        ' Loads DGV1 and its total, marks every row through SEC, then calls odetur_doldur.
        Call adisyon_yukle()
        Call SEC()
        Call odetur_doldur()

        SRG = ""
        SRG = "SELECT a_durum, a_puan, a_ytl"
        SRG = SRG & " FROM " & KUL.tfrm & "psis"
        ADT = SQL_TABLO(B_SQL, SRG, "T", False, False, False)
        ' Any exception in this block is swallowed, leaving PUAN, GroupBox5 and Button13 as they
        ' were before the block.
        Try
            If ADT.Rows.Count > 0 Then
                ' Points mode turns on only when a_durum in the first psis row equals this exact
                ' constant. Any other value, or an empty psis table, sets PUAN to False. In points
                ' mode, a_puan goes to PPUAN and a_ytl goes to PYTL.
                If NULD(ADT, 0, "a_durum") = 5478520 Then
                    PUAN = True
                    PPUAN = NULD(ADT, 0, "a_puan")
                    PYTL = NULD(ADT, 0, "a_ytl")


                    ' The panel is moved to fixed coordinates and made visible, together with
                    ' Button13, only in points mode.
                    GroupBox5.Height = 132
                    GroupBox5.Width = 274
                    GroupBox5.Top = 0
                    GroupBox5.Left = 447
                    GroupBox5.Visible = True
                    Button13.Visible = True

                Else
                    PUAN = False
                End If
            Else
                PUAN = False
            End If
        Catch ex As Exception
        End Try

        ' Button1's click handler runs in code here, after the points flags are set, and
        ' PUAN_GOSTER follows it.
        Button1.PerformClick()
        PUAN_GOSTER()

        ' Val turns the customer's a_iskoran for CID into a number, reading a dot as the decimal
        ' point. For example, "12.5" gives 12.5, and text such as "abc" that does not start with a
        ' number gives 0.
        TNsayi1.TextBox1.Text = Val(VT_BILGI(KUL.tfrm & "cari", "a_id", "a_iskoran", CID))
        Button3.PerformClick()
        ' Lisan_Yukle runs last, after all grid columns, the panel and the button clicks are done.
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    ''' <summary>
    ''' Marks every row of DGV1: each a_sec cell is selected and its value set to -1, the Visual
    ''' Basic integer form of True, replacing the 0 from the query. With an empty grid, RowCount - 1
    ''' is -1 and the loop does not run.
    ''' </summary>
    Public Sub SEC()
        Dim ii As Integer

        For ii = 0 To DGV1.RowCount - 1
            DGV1.Item("a_sec", ii).Selected = True
            DGV1.Item("a_sec", ii).Value = -1
        Next
    End Sub

End Class
