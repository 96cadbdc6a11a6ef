Imports eyaz.eyazdll4
''' <summary>
''' Creates and upgrades this module's SQL Server schema and records its version in tbl_dbver. Also
''' holds a helper that fills a DataGridView from a DataTable.
''' </summary>
Module dbmodul


    ''' <summary>
    ''' Treats a missing POL_USER row with a_id 1 as a fresh database and builds every table with
    ''' Db_olustur. Db_Guncelle is not called here, so an older database that already has that row
    ''' gets no new columns from this path; ADISYON_DBUPDATE runs both steps.
    ''' </summary>
    Public Sub Db_ilkle()
        ' Db_ilkle reads only whether the query returns a row. The a_kod and a_sifre values it
        ' selects are never looked at.
        Dim S As String = ""
        Dim T As New DataTable
        S = ""
        S = "SELECT a_id, a_kod, a_sifre"
        ' POL_USER has no KUL.tfrm prefix, so the check is the same for every prefix. Once the
        ' a_id 1 row exists, this path builds nothing, even when KUL.tfrm names a prefix whose
        ' tables do not exist yet.
        S = S & " FROM POL_USER"
        S = S & " WHERE (a_id = 1)"
        ' This SQL_TABLO overload takes B_SQL as its first argument, like the SQL_KOS_2005 calls
        ' in Db_olustur. Db_Guncelle uses a five-argument form instead. T receives the result
        ' rows.
        T = SQL_TABLO(B_SQL, S, False)
        ' Any count above zero, whether one row or several, skips table creation entirely.
        If T.Rows.Count = 0 Then
            ' Db_olustur also inserts the ADISYON row into tbl_dbver. A fresh database therefore
            ' gets a version row from this path even though ADISYON_DBUPDATE is not involved.
            Db_olustur()
        End If
    End Sub

    Public Sub Yetki_olustur(ByVal User As String)
    End Sub

    ''' <summary>
    ''' Brings an existing database up to the current columns and indexes. Each step is sent on its
    ''' own, and a failure in one does not stop the rest. When a column is added without a default,
    ''' existing rows hold NULL, so some steps run an UPDATE to backfill them. That UPDATE runs only
    ''' when SQL_KOS reports that the ALTER succeeded. SQL Server rejects ADD for a column that
    ''' already exists, so a repeated run, or a database built by Db_olustur that already has the
    ''' column, skips the backfill and keeps the current values.
    ''' </summary>
    Public Sub Db_Guncelle()
        ' S is rebuilt from scratch at the start of every step, so a statement never carries text
        ' over from the one before it.
        Dim S As String = ""
        S = ""
        ' Existing rows get their own a_sira as a_refsira. For example, a row with a_sira 5 gets
        ' a_refsira 5.
        S = "ALTER TABLE [" & KUL.tfrm & "men_silinen] ADD"
        ' The column is nullable with no DEFAULT. Right after the ADD, every existing row holds
        ' NULL in it.
        S = S & " [a_refsira] [int]   NULL "
        ' The Boolean from SQL_KOS is the only sign that the column has just been created. That is
        ' why the backfill is nested under it instead of being a separate step.
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_silinen"
            S = S & " SET "
            S = S & " a_refsira = a_sira"
            ' The UPDATE's own result is ignored. If it fails, the rows keep NULL. A later run
            ' does not retry, because the ALTER then fails on the existing column and the backfill
            ' is skipped.
            SQL_KOS(S, False)
        End If

        S = ""
        ' men_adskapat, men_adisyon and men_adisyong below repeat the same add-then-copy pattern.
        ' Each table is handled alone, so one can get the column while another fails.
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_refsira] [int]   NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_adskapat"
            S = S & " SET "
            S = S & " a_refsira = a_sira"
            SQL_KOS(S, False)
        End If

        S = ""
        ' In men_adisyon the key is (a_mid, a_sira), so a_sira repeats across a_mid values. For
        ' example, rows (a_mid 3, a_sira 1) and (a_mid 4, a_sira 1) both end with a_refsira 1
        ' after this backfill.
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " [a_refsira] [int]   NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_adisyon"
            S = S & " SET "
            S = S & " a_refsira = a_sira"
            SQL_KOS(S, False)
        End If

        S = ""
        ' men_adisyong gets the identical treatment. Its a_sira is also unique only within each
        ' a_mid, so the copied a_refsira values can repeat across a_mid values.
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        S = S & " [a_refsira] [int]   NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_adisyong"
            S = S & " SET "
            S = S & " a_refsira = a_sira"
            SQL_KOS(S, False)
        End If

        S = ""
        ' Db_olustur creates men_urundetay with only a_sid and a_not, its key pair. Even a new
        ' database therefore gets a_detid from this step alone.
        S = "ALTER TABLE [" & KUL.tfrm & "men_urundetay] ADD"
        S = S & " [a_detid] [int]   NULL "
        ' Existing detail rows get a_detid 0 only when the column has just been added.
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_urundetay"
            S = S & " SET "
            S = S & " a_detid = 0"
            SQL_KOS(S, False)
        End If

        S = ""
        ' a_adet, a_mutfakid and a_porsiyon go to men_silinen in three separate statements. Each
        ' one is added or refused on its own, unlike the paired ADDs further down where one
        ' existing column blocks its partner.
        S = "ALTER TABLE [" & KUL.tfrm & "men_silinen] ADD"
        S = S & " [a_adet] [int]   NULL "
        ' The empty If discards the result and no backfill follows, so existing men_silinen rows
        ' keep NULL in this column.
        If SQL_KOS(S, False) Then
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_silinen] ADD"
        S = S & " [a_mutfakid] [int]   NULL "
        If SQL_KOS(S, False) Then
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_silinen] ADD"
        S = S & " [a_porsiyon] [float]   NULL "
        If SQL_KOS(S, False) Then
        End If

        S = ""
        ' a_dinleyici is nvarchar(10). That is room for the N'Hayır' written below and the N'Evet'
        ' used for the other permission columns later in this method.
        S = "ALTER TABLE [" & KUL.tfrm & "men_yetki_user] ADD"
        S = S & " [a_dinleyici] [nvarchar](10)   NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_yetki_user"
            S = S & " SET"
            ' One UPDATE with no WHERE: every men_yetki_user row present at that moment gets
            ' N'Hayır', whatever its other columns hold.
            S = S & " a_dinleyici=N'Hayır'"
            SQL_KOS(S, False)
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_yetki_user] ADD"
        S = S & " [a_paket] [nvarchar](10)   NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_yetki_user"
            S = S & " SET"
            ' The N prefix keeps the 'ı' in Hayır as Unicode. Without it the literal is converted
            ' through the database code page first.
            S = S & " a_paket=N'Hayır'"
            SQL_KOS(S, False)
        End If

        S = ""
        ' a_yazarkasa and a_sipdakika are not in Db_olustur's men_tanim definition. A database
        ' built only through Db_ilkle lacks them until this method runs.
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & "  [a_yazarkasa] [int] NULL"
        If SQL_KOS(S, False) Then
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & "  [a_sipdakika] [int] NULL"
        If SQL_KOS(S, False) Then
        End If

        S = ""
        ' Db_olustur already creates men_yssiparis with MenId. On a new database this ALTER fails,
        ' and only older copies of the table gain the column.
        S = "ALTER TABLE [" & KUL.tfrm & "men_yssiparis] ADD"
        S = S & "  [MenId] [int] NULL"
        If SQL_KOS(S, False) Then
        End If

        S = ""
        ' a_menuid appears in none of the CREATE TABLE statements for men_adisyong, men_adisyon,
        ' men_adskapat or men_silinen. These four ALTERs are where it is defined for old and new
        ' databases alike.
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        S = S & " [a_menuid] [int]   NULL "
        If SQL_KOS(S, False) Then
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " [a_menuid] [int]   NULL "
        If SQL_KOS(S, False) Then
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_menuid] [int]   NULL "
        If SQL_KOS(S, False) Then
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_silinen] ADD"
        S = S & " [a_menuid] [int]   NULL "
        If SQL_KOS(S, False) Then
        End If

        S = ""
        ' Runs unconditionally. Setting the same nvarchar(2048) definition again on later runs
        ' leaves the column as it is.
        S = "ALTER TABLE [" & KUL.tfrm & "men_gider] ALTER COLUMN"
        S = S & " [a_aciklama]      [nvarchar] (2048)  NULL "
        SQL_KOS(S, False)

        S = ""
        ' The archive copy is widened too because the men_gider delete trigger inserts a_aciklama
        ' into it. With tfrm set to tbl_002_, the name built here is S_tbl_002_men_gider, the same
        ' name the Replace calls in Db_olustur produce. If only the live column were wider, a
        ' deleted row with longer text than the archive column holds would make the trigger's
        ' INSERT fail.
        S = "ALTER TABLE [S_" & KUL.tfrm & "men_gider] ALTER COLUMN"
        S = S & " [a_aciklama]      [nvarchar] (2048)  NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        ' Unlike the a_mali steps for men_adskapat and men_adisyon further down, this one has no
        ' backfill. Existing men_adisyong rows keep NULL.
        S = S & " [a_mali] [int]   NULL "
        If SQL_KOS(S, False) Then
        End If


        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_gider] ADD"
        ' men_gider from Db_olustur has no a_saat column. This ADD therefore also succeeds on a
        ' database that Db_olustur has just built, and the backfill runs there as well.
        S = S & " [a_saat]    [smalldatetime] NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_gider"
            S = S & " SET "
            ' Every existing expense row gets the same value: a fixed day followed by the text of
            ' TTAR.SAAT(). SQL Server converts this string to smalldatetime, so how it is read
            ' depends on the session's date format and language settings.
            S = S & " a_saat = N'01.01.1990 " & TTAR.SAAT() & "'"
            SQL_KOS(S, False)
        End If

        ' Existing closed rows get a_mali 0 only when the column has just been added.
        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_mali] [int]   NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_adskapat"
            S = S & " SET "
            S = S & " a_mali = 0"
            SQL_KOS(S, False)
        End If
        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " [a_mali] [int]   NULL "
        ' Existing rows get a_mali 0 only when the column has just been added.
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_adisyon"
            S = S & " SET "
            S = S & " a_mali = 0"
            SQL_KOS(S, False)
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_fattur] [int]   NULL "
        ' Existing closed rows get a_fattur 10 only when the column has just been added. Later
        ' runs leave the value as it is.
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_adskapat"
            S = S & " SET "
            S = S & " a_fattur = 10"
            SQL_KOS(S, False)
        End If
        S = ""
        ' Both results are ignored. a_adsyazkap is already in Db_olustur's men_tanim, so on a new
        ' database that ALTER fails while the a_fatkullan one succeeds.
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_fatkullan] [int]   NULL "
        SQL_KOS(S, False)
        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_adsyazkap] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        ' men_urunmutfak is created with a_noprn, so this ALTER fails on new databases. The UPDATE
        ' below still runs on both old and new tables and sets 0 wherever a_noprn is NULL.
        S = "ALTER TABLE [" & KUL.tfrm & "men_urunmutfak] ADD"
        S = S & " [a_noprn] [int]   NULL "
        SQL_KOS(S, False)

        ' Not gated on the ALTER, so it runs on every call. The IS NULL filter makes repeated runs
        ' change only rows that are still unset.
        S = "UPDATE " & KUL.tfrm & "men_urunmutfak"
        S = S & " SET  "
        S = S & " a_noprn = 0"
        S = S & " WHERE (a_noprn IS NULL)"
        SQL_KOS(S, False)

        S = ""
        ' men_adskapat, men_adisyon and men_adisyong are all created with a_master_id. These three
        ' ALTERs only reach tables built before the column existed.
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_master_id] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " [a_master_id] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        S = S & " [a_master_id] [int]   NULL "
        SQL_KOS(S, False)

        ' Columns listed in one ALTER TABLE ADD succeed or fail together. If any of them already
        ' exists, none is added. A new column therefore needs its own statement when it joins a
        ' table that may already have one of its partners.
        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_adet]     [int]   NULL ,"
        S = S & " [a_porsiyon] [float] NULL "
        SQL_KOS(S, False)

        ' All four tables in these paired steps are created by Db_olustur with both a_adet and
        ' a_porsiyon. On a new database each paired ALTER fails and the tables stay as built.
        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " [a_adet]     [int]   NULL ,"
        S = S & " [a_porsiyon] [float] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        S = S & " [a_adet]     [int]   NULL ,"
        S = S & " [a_porsiyon] [float] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_pdasiparis] ADD"
        S = S & " [a_adet]     [int]   NULL ,"
        S = S & " [a_porsiyon] [float] NULL "
        SQL_KOS(S, False)

        ' The WHERE uses OR, so a row that has a_adet but no a_porsiyon also gets a_adet recopied
        ' from a_mik. The float-to-int conversion truncates: a_mik 2.5 gives a_adet 2, a_porsiyon
        ' 1. These four updates run on every call but only touch rows with a NULL in either
        ' column.
        S = "UPDATE " & KUL.tfrm & "men_adisyon"
        S = S & " SET  "
        S = S & " a_adet     = a_mik, "
        S = S & " a_porsiyon = 1"
        S = S & " WHERE (a_adet IS NULL) OR (a_porsiyon IS NULL)"
        SQL_KOS(S, False)

        ' A row whose a_mik is NULL gets a_adet NULL again and a_porsiyon 1. It therefore still
        ' matches the WHERE and is rewritten on every later run.
        S = "UPDATE " & KUL.tfrm & "men_adisyong"
        S = S & " SET  "
        S = S & " a_adet     = a_mik, "
        S = S & " a_porsiyon = 1"
        S = S & " WHERE (a_adet IS NULL) OR (a_porsiyon IS NULL)"
        SQL_KOS(S, False)

        S = "UPDATE " & KUL.tfrm & "men_adskapat"
        S = S & " SET  "
        S = S & " a_adet     = a_mik, "
        S = S & " a_porsiyon = 1"
        S = S & " WHERE (a_adet IS NULL) OR (a_porsiyon IS NULL)"
        SQL_KOS(S, False)

        ' This UPDATE names both columns. On a men_pdasiparis table that still lacks either one
        ' after the paired ALTER above, the UPDATE fails as well, and neither result is checked.
        S = "UPDATE " & KUL.tfrm & "men_pdasiparis"
        S = S & " SET  "
        S = S & " a_adet     = a_mik, "
        S = S & " a_porsiyon = 1"
        S = S & " WHERE (a_adet IS NULL) OR (a_porsiyon IS NULL)"
        SQL_KOS(S, False)

        S = ""
        ' men_masa_tahsil is created with a_master_id, so this ADD only changes older tables.
        S = "ALTER TABLE [" & KUL.tfrm & "men_masa_tahsil] ADD"
        S = S & " [a_master_id] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_silinen] ADD"
        S = S & " [a_master_id] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        ' men_pdasiparissil is created without a_master_id, so this step adds it on new databases
        ' as well.
        S = "ALTER TABLE [" & KUL.tfrm & "men_pdasiparissil] ADD"
        S = S & " [a_master_id] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        ' If a_master_id already exists on men_pdasiparis, this whole statement fails and
        ' a_kisisay is not added either.
        S = "ALTER TABLE [" & KUL.tfrm & "men_pdasiparis] ADD"
        S = S & " [a_master_id] [int]   NULL ,"
        ' Db_olustur's men_pdasiparis has neither a_master_id nor a_kisisay. On a new database
        ' this single statement adds both.
        S = S & " [a_kisisay] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        ' a_rezervasyonid is in Db_olustur's men_adisyon but not in its men_adskapat or
        ' men_silinen. Those two tables get it only from their ALTERs in this method.
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_rezervasyonid] [int]   NULL "
        SQL_KOS(S, False)

        ' Existing rows start at 0 instead of NULL. In SQL Server arithmetic, adding NULL to a
        ' number yields NULL, so a NULL here would turn whole totals NULL.
        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " [a_iskoran]  [float]   NULL ,"
        S = S & " [a_isktutar] [float]   NULL "
        ' Neither discount column is in any CREATE TABLE here. On a new database the ADD succeeds,
        ' and the zeroing UPDATE then runs over the freshly created table.
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_adisyon"
            S = S & " SET "
            S = S & " a_iskoran =0 ,"
            S = S & " a_isktutar=0 "
            SQL_KOS(S, False)
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        S = S & " [a_iskoran]  [float]   NULL ,"
        S = S & " [a_isktutar] [float]   NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_adisyong"
            S = S & " SET "
            S = S & " a_iskoran =0 ,"
            S = S & " a_isktutar=0 "
            SQL_KOS(S, False)
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_iskoran]  [float]   NULL ,"
        S = S & " [a_isktutar] [float]   NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_adskapat"
            S = S & " SET "
            S = S & " a_iskoran =0 ,"
            S = S & " a_isktutar=0 "
            SQL_KOS(S, False)
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_yetki_user] ADD"
        S = S & " [a_masabirles] [nvarchar](10)   NULL "
        ' Every existing user gets N'Evet' when the column is first added. Rows created later are
        ' not covered by this backfill.
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_yetki_user"
            S = S & " SET"
            S = S & " a_masabirles=N'Evet'"
            SQL_KOS(S, False)
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_silinen] ADD"
        ' a_subeid and a_adsyaz are missing from Db_olustur's men_silinen, so this pair is added
        ' on new databases too. An older table that already has one of them gets neither.
        S = S & " [a_subeid] [int]   NULL ,"
        S = S & " [a_adsyaz] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_silinen] ADD"
        S = S & " [a_rezervasyonid] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_mutfak] ADD"
        S = S & " [a_depo] [int]   NULL "
        ' Backfills a_depo only when the column has just been added. For each kitchen it takes the
        ' first ambar row whose a_subeid matches the kitchen's a_sube. The query has no ORDER BY,
        ' so a branch with several ambar rows gets whichever row SQL Server returns first.
        If SQL_KOS(S, False) Then
            ' T keeps every kitchen's a_id and a_sube for the whole loop. A is replaced by a new
            ' query result on each pass.
            Dim T As New DataTable
            Dim A As New DataTable
            ' K is only a row index into T. The loop runs from 0 to T.Rows.Count - 1, so an empty
            ' men_mutfak sends no further statements.
            Dim K As Int64 = 0
            S = ""
            S = "SELECT a_id,a_sube"
            S = S & " FROM " & KUL.tfrm & "men_mutfak"
            T = SQL_TABLO(S, "T", False, False, False)
            For K = 0 To T.Rows.Count - 1
                S = ""
                S = "SELECT a_id"
                S = S & " FROM " & KUL.tfrm & "ambar"
                ' The a_sube value is spliced into the SQL text, so it has to render as a plain
                ' number for the WHERE clause to parse.
                S = S & " WHERE a_subeid=" & NULN(T, K, "a_sube")
                A = SQL_TABLO(S, "T", False, False, False)

                S = ""
                S = "UPDATE " & KUL.tfrm & "men_mutfak"
                S = S & " SET"
                ' Only row 0 of A is used. Every kitchen in the same branch gets the same a_depo.
                S = S & " a_depo =" & NULN(A, 0, "a_id")
                ' Each UPDATE is limited to one kitchen by a_id. With three kitchens, the loop
                ' sends three SELECTs on ambar and three UPDATEs, six statements in all.
                S = S & " WHERE a_id=" & NULN(T, K, "a_id")
                SQL_KOS(S, False)
            Next

        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        ' Db_olustur's men_tanim already has a_sgrup1 to a_sgrup4. On a new database this
        ' four-column ADD fails as a whole.
        S = S & " [a_sgrup1]    [nvarchar] (100)  NULL ,"
        S = S & " [a_sgrup2]    [nvarchar] (100)  NULL ,"
        S = S & " [a_sgrup3]    [nvarchar] (100)  NULL ,"
        S = S & " [a_sgrup4]    [nvarchar] (100)  NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        ' a_fattursec is part of Db_olustur's men_tanim, while a_stokkontrol in the next step is
        ' not. On a new database only the second ADD succeeds.
        S = S & " [a_fattursec] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_stokkontrol] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        ' a_satdurum is in none of the CREATE TABLE statements, so these three ADDs define it. The
        ' INDEX_SatDurum step at the end of this method depends on the men_adskapat one.
        S = S & " [a_satdurum] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        S = S & " [a_satdurum] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_satdurum] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        ' a_var_id on men_adskapat and a_vardiya on men_tanim below come only from their ALTERs.
        ' Neither appears in Db_olustur.
        S = S & " [a_var_id] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_vardiya] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masayer] ADD"
        ' men_masayer is created with a_gec_mut and a_merkez but without a_yazyol. On a new
        ' database this pair fails and the a_yazyol step below succeeds.
        S = S & " [a_gec_mut] [int]   NULL ,"
        S = S & " [a_merkez]  [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masayer] ADD"
        S = S & " [a_yazyol]   [nvarchar] (150)  NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        ' a_menusirala and a_gidergrup are not in Db_olustur's men_tanim. These steps add them on
        ' every database that lacks them.
        S = S & " [a_menusirala] [nvarchar](20)   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_gidergrup] [nvarchar](50)   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_yetki_user] ADD"
        ' a_dinleyici and a_paket start as N'Hayır'. Here, by contrast, existing users get N'Evet'
        ' when the column is first added.
        S = S & " [a_iskonto] [nvarchar](10)   NULL "
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "men_yetki_user"
            S = S & " SET"
            S = S & " a_iskonto=N'Evet'"
            SQL_KOS(S, False)
        End If

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        ' men_adisyon is created with a_rezervasyonid, so this ADD only changes tables that
        ' predate it.
        S = S & " [a_rezervasyonid] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        ' a_panfilt and a_fatyaz are in Db_olustur's men_tanim, while a_otel, a_servis and
        ' a_syuzde are not. On a new database only those three are added by the steps here.
        S = S & " [a_panfilt] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_fatyaz] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_otel] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_servis]   [int] NULL ,"
        S = S & " [a_syuzde]   [int] NULL "
        SQL_KOS(S, False)

        S = ""
        ' men_gtblsonfat and men_gtblson are created with every column named in these three steps.
        ' The ALTERs change only tables built before those columns existed.
        S = "ALTER TABLE [" & KUL.tfrm & "men_gtblsonfat] ADD"
        S = S & " [a_ktarih]   [smalldatetime] NULL ,"
        S = S & " [a_mid]      [int]  NULL ,"
        S = S & " [a_yer]      [nvarchar] (100)  NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_gtblson] ADD"
        S = S & " [a_masaadi]  [nvarchar] (100) NULL ,"
        S = S & " [a_tarih]    [smalldatetime] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_gtblson] ADD"
        S = S & " [a_islemyer]  [nvarchar] (100) NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "sube] ADD"
        S = S & " a_yazyol nvarchar(150) NULL"
        ' On a database built by Db_olustur, sube already has a_yazyol. The ALTER then fails and
        ' existing branches keep NULL instead of 'YAZ.BAT'.
        If SQL_KOS(S, False) Then
            S = ""
            S = "UPDATE " & KUL.tfrm & "sube "
            S = S & " SET "
            S = S & " a_yazyol = 'YAZ.BAT'"
            SQL_KOS(S, False)
        End If

        S = ""
        ' a_carikod, a_ckonek, a_kisisay, a_esc1, a_esc2, a_chtur and a_chgrp are all in
        ' Db_olustur's men_tanim. On a new database each of these five statements fails and the
        ' table stays as built.
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_carikod] [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_ckonek]     [nvarchar] (30) NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " [a_kisisay] [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " a_esc1 nvarchar(30) NULL,"
        S = S & " a_esc2 nvarchar(30) NULL"
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " a_chtur nvarchar(100) NULL,"
        S = S & " a_chgrp nvarchar(100) NULL"
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "pda_tanim] ADD"
        ' pda_tanim is created with a_sube and a_yol, so these two ADDs matter only for older
        ' tables.
        S = S & " [a_sube] [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "pda_tanim] ADD"
        S = S & " [a_yol]    [nvarchar] (200)  NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        ' These five int columns are added together. An older men_tanim that already has any one
        ' of them gets none of the five from this statement.
        S = S & " [a_mamsttik]  [int] NULL ,"
        S = S & " [a_mausttik]  [int] NULL ,"
        S = S & " [a_maugttik]  [int] NULL ,"
        S = S & " [a_hausttik]  [int] NULL ,"
        S = S & " [a_haugttik]  [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " a_zaman int NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        S = S & " a_bekle int NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_tanim] ADD"
        ' The six a_ads text columns form one statement. They are added only to a men_tanim that
        ' has none of them yet.
        S = S & " [a_adsbas]  [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson1] [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson2] [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson3] [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson4] [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson5] [nvarchar] (100)  NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_mutfak] ADD"
        ' From here to the last column step, every column is already in its table's definition in
        ' Db_olustur. On a new database these ALTERs all fail, and only older tables change.
        S = S & " a_yazyol nvarchar(150) NULL"
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masa] ADD"
        S = S & " a_adsbas [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masa] ADD"
        S = S & " a_sube [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_mutfak] ADD"
        S = S & " a_sube [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masayer] ADD"
        S = S & " a_sube [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masa] ADD"
        S = S & " a_acsaat smalldatetime NULL"
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masa] ADD"
        S = S & " a_adsnosu int NULL  "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " a_adsnosu int NULL  "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_svkperid] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masa] ADD"
        ' The six single-letter int columns are added as one group. An older men_masa that already
        ' has any of them gets none from this statement.
        S = S & " a_t int NULL , "
        S = S & " a_x int NULL , "
        S = S & " a_y int NULL , "
        S = S & " a_w int NULL , "
        S = S & " a_h int NULL , "
        S = S & " a_r int NULL  "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masa] ADD"
        S = S & " a_cariid int NULL , "
        S = S & " a_kisisay int NULL  "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_masayer] ADD"
        S = S & " a_harita nvarchar(200) NULL"
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " a_not nvarchar(200) NULL"
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " a_yildiz nvarchar(10) NULL"
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_pserver] ADD"
        S = S & " a_sube [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_pserver] ADD"
        S = S & " a_masa [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_pserver_arsiv] ADD"
        S = S & " a_masa [int] NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " a_fatid int NULL  "
        SQL_KOS(S, False)

        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " [a_svkperid] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        ' Sixteen columns in one ADD. An older men_adisyon that already has any one of them, such
        ' as a_cid, receives none of the sixteen from this statement.
        S = S & " [a_cid]      [int]   NULL ,"
        S = S & " [a_subeid]   [int]   NULL ,"
        S = S & " [a_mutfakid] [int]   NULL ,"
        S = S & " [a_mtarih]   [smalldatetime] NULL ,"
        S = S & " [a_msaat]    [smalldatetime] NULL ,"
        S = S & " [a_muserid]  [int]   NULL ,"
        S = S & " [a_ttarih]   [smalldatetime] NULL ,"
        S = S & " [a_tsaat]    [smalldatetime] NULL ,"
        S = S & " [a_tuserid]  [int]   NULL ,"
        S = S & " [a_starih]   [smalldatetime] NULL ,"
        S = S & " [a_ssaat]    [smalldatetime] NULL ,"
        S = S & " [a_suserid]  [int]   NULL ,"
        S = S & " [a_ktarih]   [smalldatetime] NULL ,"
        S = S & " [a_ksaat]    [smalldatetime] NULL ,"
        S = S & " [a_kuserid]  [int]   NULL ,"
        S = S & " [a_durum]    [nvarchar] (50)  NULL "
        SQL_KOS(S, False)


        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyon] ADD"
        S = S & " [a_yer]      [nvarchar] (50)  NULL "
        SQL_KOS(S, False)

        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        S = S & " [a_svkperid] [int]   NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        S = S & " [a_cid]      [int]   NULL ,"
        S = S & " [a_subeid]   [int]   NULL ,"
        S = S & " [a_mutfakid] [int]   NULL ,"
        S = S & " [a_mtarih]   [smalldatetime] NULL ,"
        S = S & " [a_msaat]    [smalldatetime] NULL ,"
        S = S & " [a_muserid]  [int]   NULL ,"
        S = S & " [a_ttarih]   [smalldatetime] NULL ,"
        S = S & " [a_tsaat]    [smalldatetime] NULL ,"
        S = S & " [a_tuserid]  [int]   NULL ,"
        S = S & " [a_starih]   [smalldatetime] NULL ,"
        S = S & " [a_ssaat]    [smalldatetime] NULL ,"
        S = S & " [a_suserid]  [int]   NULL ,"
        S = S & " [a_ktarih]   [smalldatetime] NULL ,"
        S = S & " [a_ksaat]    [smalldatetime] NULL ,"
        S = S & " [a_kuserid]  [int]   NULL ,"
        S = S & " [a_durum]    [nvarchar] (50)  NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adisyong] ADD"
        S = S & " [a_yer]      [nvarchar] (50)  NULL "
        SQL_KOS(S, False)

        S = ""
        ' men_adskapat's group has fifteen columns, without a_cid. INDEX_KSaat and INDEX_SubeId at
        ' the end need a_ksaat and a_subeid, from either this statement or Db_olustur's
        ' definition.
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_subeid]   [int]   NULL ,"
        S = S & " [a_mutfakid] [int]   NULL ,"
        S = S & " [a_mtarih]   [smalldatetime] NULL ,"
        S = S & " [a_msaat]    [smalldatetime] NULL ,"
        S = S & " [a_muserid]  [int]   NULL ,"
        S = S & " [a_ttarih]   [smalldatetime] NULL ,"
        S = S & " [a_tsaat]    [smalldatetime] NULL ,"
        S = S & " [a_tuserid]  [int]   NULL ,"
        S = S & " [a_starih]   [smalldatetime] NULL ,"
        S = S & " [a_ssaat]    [smalldatetime] NULL ,"
        S = S & " [a_suserid]  [int]   NULL ,"
        S = S & " [a_ktarih]   [smalldatetime] NULL ,"
        S = S & " [a_ksaat]    [smalldatetime] NULL ,"
        S = S & " [a_kuserid]  [int]   NULL ,"
        S = S & " [a_durum]    [nvarchar] (50)  NULL "
        SQL_KOS(S, False)

        S = ""
        S = "ALTER TABLE [" & KUL.tfrm & "men_adskapat] ADD"
        S = S & " [a_yer]      [nvarchar] (50)  NULL "
        SQL_KOS(S, False)

        ' The drop-then-create pairs rebuild each index on every run. On the first run the DROP
        ' fails because the index does not exist yet, and the CREATE still runs. These index
        ' statements must stay after the ADDs of a_ksaat, a_subeid, a_mali, a_fatid, a_satdurum
        ' and a_fattur above, because CREATE INDEX on a missing column fails.
        S = ""
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_adskapat].[INDEX_KSaat]"
        SQL_KOS(S, False)
        S = ""
        ' [dbo] is written out in both the DROP and the CREATE, so they find the table only when
        ' it lives in the dbo schema. ON [PRIMARY] places the index on the primary filegroup.
        S = "CREATE NONCLUSTERED INDEX [INDEX_KSaat] ON [dbo].[" & KUL.tfrm & "men_adskapat]"
        S = S & " ("
        S = S & " [a_ksaat] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_adskapat].[INDEX_SubeId]"
        SQL_KOS(S, False)
        S = ""
        ' Suppose the fifteen-column ADD above failed on an older table that lacked a_subeid. This
        ' CREATE then fails too, and its result is not checked.
        S = "CREATE NONCLUSTERED INDEX [INDEX_SubeId] ON [dbo].[" & KUL.tfrm & "men_adskapat]"
        S = S & " ("
        S = S & " [a_subeid] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        ' Dropping and re-creating means SQL Server rebuilds each index from every row of
        ' men_adskapat on each run. The time this method takes grows with that table.
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_adskapat].[INDEX_Mali]"
        SQL_KOS(S, False)
        S = ""
        S = "CREATE NONCLUSTERED INDEX [INDEX_Mali] ON [dbo].[" & KUL.tfrm & "men_adskapat]"
        S = S & " ("
        S = S & " [a_mali] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        ' a_fatid comes from its own single-column ADD earlier or from Db_olustur. This index does
        ' not depend on the grouped statements.
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_adskapat].[INDEX_FatId]"
        SQL_KOS(S, False)
        S = ""
        S = "CREATE NONCLUSTERED INDEX [INDEX_FatId] ON [dbo].[" & KUL.tfrm & "men_adskapat]"
        S = S & " ("
        S = S & " [a_fatid] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_adskapat].[INDEX_SatDurum]"
        SQL_KOS(S, False)
        S = ""
        ' a_satdurum and a_fattur exist on men_adskapat only through their ALTERs earlier in this
        ' method. INDEX_SatDurum and INDEX_FatTur can be built only after those steps have
        ' succeeded once.
        S = "CREATE NONCLUSTERED INDEX [INDEX_SatDurum] ON [dbo].[" & KUL.tfrm & "men_adskapat]"
        S = S & " ("
        S = S & " [a_satdurum] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_adskapat].[INDEX_FatTur]"
        SQL_KOS(S, False)
        S = ""
        S = "CREATE NONCLUSTERED INDEX [INDEX_FatTur] ON [dbo].[" & KUL.tfrm & "men_adskapat]"
        S = S & " ("
        S = S & " [a_fattur] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

    End Sub
    ''' <summary>
    ''' Entry point for a full upgrade. It creates whatever tables are missing, applies the column
    ''' and index changes, then records Genel.DB_VER for the ADISYON module.
    ''' </summary>
    Public Sub ADISYON_DBUPDATE()
        ' Order matters: Db_olustur must run before Db_Guncelle, because every ALTER TABLE there
        ' needs its table to exist. On an existing database the CREATE TABLE statements fail and
        ' the tables are left as they are, so only the ALTERs change them.
        Call Db_olustur()
        Call Db_Guncelle()
        Dim S As String = ""
        ' The version number is written after both steps have been called. No result from either
        ' step is checked, so the number is set even if some statements failed. The ADISYON row it
        ' updates is inserted in Db_olustur; if that row is missing, the UPDATE matches nothing.
        S = "UPDATE tbl_dbver"
        S = S & " SET"
        ' DB_VER is concatenated without quotes, so it has to render as a numeric literal.
        S = S & " a_nosu=" & Genel.DB_VER
        ' The WHERE limits the change to the ADISYON row, so version rows of other modules in
        ' tbl_dbver are not touched.
        S = S & " WHERE a_modul=N'ADISYON'"
        SQL_KOS(S, False)
    End Sub
    ''' <summary>
    ''' Most tables go out through SQL_KOS(S, False), and the run from men_mikdeg through the
    ''' men_gider trigger through SQL_KOS_2005(B_SQL, S, False). Both return a Boolean. The If
    ''' around men_SatDurum and men_ozellik uses it to seed those tables only when they have just
    ''' been created.
    ''' </summary>
    Public Sub Db_olustur()
        ' CREATE TABLE fails when the table already exists, so the definitions here only shape new
        ' databases. A column added to a table here also needs an ALTER TABLE ADD in Db_Guncelle,
        ' or existing databases never get it. Every table name carries the KUL.tfrm prefix, so
        ' each prefix value gets its own copy of the schema.
        Dim S As String = ""
        ' men_kilit's a_id has no IDENTITY, so every insert has to supply the key value itself.
        S = S & " CREATE TABLE [dbo].[" & KUL.tfrm & "men_kilit]("
        S = S & " [a_id] [int] NOT NULL,"
        S = S & " [a_user] [int] NULL,"
        S = S & " [a_tarih] [smalldatetime] NULL,"
        S = S & " [a_saat] [smalldatetime] NULL,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_kilit] PRIMARY KEY CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = " CREATE TABLE [dbo].[" & KUL.tfrm & "men_grup]("
        ' a_id is generated by the server, starting at 1 and stepping by 1. Rolled-back inserts
        ' still use up values, so the sequence can have gaps.
        S = S & " [a_id] [int] IDENTITY(1,1) NOT NULL,"
        S = S & " [a_sube_id] [int] NULL,"
        S = S & " [a_grup_id] [int] NULL,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_grup] PRIMARY KEY CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_mailsvr] ("
        ' men_mailsvr is keyed by the server name a_sunucu itself, so there is at most one row per
        ' distinct name.
        S = S & " [a_sunucu]  [nvarchar] (100) NOT  NULL ,"
        S = S & " [a_port]    [nvarchar] (100) NULL ,"
        S = S & " [a_mail]    [nvarchar] (100) NULL ,"
        S = S & " [a_sife]    [nvarchar] (100) NULL ,"
        S = S & " [a_saat1]   [smalldatetime] NULL ,"
        S = S & " [a_saat2]   [smalldatetime] NULL ,"
        S = S & " [a_aralik]  [int]     NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_mailsvr] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_sunucu] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_mail] ("
        S = S & " [a_id ]    [int]   NOT NULL ,"
        S = S & " [a_mail]   [nvarchar] (100) NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_mail] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)


        S = "CREATE TABLE [" & KUL.tfrm & "men_pdasiparissil] ("
        ' The key is (a_pda, a_sira), the same pair as men_pdasiparis. a_sira must be unique
        ' within each a_pda value.
        S = S & " [a_pda]     [nvarchar] (20)  NOT NULL ,"
        S = S & " [a_sira]    [int]   NOT NULL ,"
        S = S & " [a_mid]     [int]   NULL ,"
        S = S & " [a_usira]   [int]   NULL ,"
        S = S & " [a_sid]     [int]   NULL ,"
        S = S & " [a_mik]     [float] NULL ,"
        S = S & " [a_nedenid] [int]   NULL ,"
        S = S & " [a_tarih]   [smalldatetime] NULL ,"
        S = S & " [a_saat]    [smalldatetime] NULL ,"
        S = S & " [a_userid]  [int]     NULL ,"
        S = S & " [a_kalan]   [float]   NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_pdasiparissil] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_pda], "
        S = S & " [a_sira] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        S = "CREATE TABLE [" & KUL.tfrm & "men_mikdeg] ("
        S = S & " [a_id]                     [int] IDENTITY(1,1) NOT NULL,"
        ' datetime here keeps seconds and fractions, unlike the smalldatetime columns in the other
        ' tables.
        S = S & " [a_tarih]                  [datetime]  NULL ,"
        S = S & " [a_saat]                   [datetime]  NULL ,"
        S = S & " [a_userid]                 [int] NULL ,"
        S = S & " [a_adsm_id]                [int] NULL ,"
        S = S & " [a_mid]                    [int] NULL ,"
        S = S & " [a_sira]                   [int] NULL ,"
        S = S & " [a_sid]                    [int] NULL ,"
        S = S & " [a_emik]                   [float] NULL ,"
        S = S & " [a_ymik]                   [float] NULL ,"
        S = S & " CONSTRAINT  [PK_" & KUL.tfrm & "men_mikdeg] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        ' SQL_KOS_2005 is passed B_SQL explicitly, as SQL_TABLO is in Db_ilkle. This call and the
        ' following ones up to the men_gider trigger use that form.
        SQL_KOS_2005(B_SQL, S, False)

        S = ""
        ' men_adisyonmas also uses datetime for a_tarih and a_saat, and numbers its rows with
        ' IDENTITY.
        S = "CREATE TABLE [" & KUL.tfrm & "men_adisyonmas] ("
        S = S & " [a_id]                     [int] IDENTITY(1,1) NOT NULL,"
        S = S & " [a_tarih]                  [datetime]  NULL ,"
        S = S & " [a_saat]                   [datetime]  NULL ,"
        S = S & " [a_userid]                 [int] NULL ,"
        S = S & " [a_mid]                    [int] NULL ,"
        S = S & " [a_subeid]                 [int] NULL ,"
        S = S & " [a_not]                    [nvarchar] (50) NULL ,"
        S = S & " [a_cari_id]                [int] NULL ,"
        S = S & " [a_gunsira]                [int] NULL ,"
        S = S & " [a_fisno]                  [nvarchar] (30) NULL ,"
        S = S & " [a_kisi_sayisi]            [int] NULL ,"
        S = S & " [a_durum]                  [int] NULL ,"
        S = S & " CONSTRAINT  [PK_" & KUL.tfrm & "men_adisyonmas] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS_2005(B_SQL, S, False)

        S = ""
        ' The name is written with the tbl_001_ placeholder and rewritten by the Replace calls
        ' below instead of concatenating KUL.tfrm. With tfrm set to tbl_005_, the table becomes
        ' tbl_005_men_HgnLog and its key PK_tbl_005_men_HgnLog.
        S = "CREATE TABLE [tbl_001_men_HgnLog] ("
        S = S & " [a_id]                     [int] IDENTITY(1,1) NOT NULL,"
        S = S & " [a_veri]                   [nvarchar] (100) NULL ,"
        S = S & " [a_date]                   [datetime]  NULL ,"
        ' a_tip holds at most one character.
        S = S & " [a_tip]                    [nvarchar] (1) NULL ,"
        S = S & " [a_sure]                   [nvarchar] (10) NULL ,"
        S = S & " [a_fid]                    [int] NULL ,"
        S = S & " [a_adsno]                  [int] NULL ,"
        S = S & " CONSTRAINT  [PK_tbl_001_men_HgnLog] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        ' Replace order matters: tbl_001_ is a prefix of tbl_001_01_, so the longer pattern must
        ' be replaced first. Reversed, tbl_001_01_x would become KUL.tfrm followed by 01_x, and
        ' the KUL.tper replacement would never match. No name in this statement has the longer
        ' form, so only the second call changes it.
        S = S.Replace("tbl_001_01_", KUL.tper)
        S = S.Replace("tbl_001_", KUL.tfrm)
        SQL_KOS_2005(B_SQL, S, False)

        S = ""
        ' men_iskneden is the live table whose deletes the trigger below archives. Its a_id is
        ' IDENTITY, while the archive's is not.
        S = "CREATE TABLE [tbl_001_men_iskneden] ("
        S = S & " [a_id]                     [int] IDENTITY(1,1) NOT NULL,"
        S = S & " [a_key]                    [nvarchar] (10) NULL ,"
        S = S & " [a_kod]                    [nvarchar] (20) NULL ,"
        S = S & " [a_adi]                    [nvarchar] (50) NULL ,"
        S = S & " [a_cuser]                  [int] NULL,"
        S = S & " [a_cdate]                  [smalldatetime]  NULL ,"
        S = S & " [a_muser]                  [int] NULL,"
        S = S & " [a_mdate]                  [smalldatetime]  NULL ,"
        S = S & " CONSTRAINT  [PK_tbl_001_men_iskneden] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        S = S.Replace("tbl_001_01_", KUL.tper)
        S = S.Replace("tbl_001_", KUL.tfrm)
        SQL_KOS_2005(B_SQL, S, False)

        S = ""
        ' Holds copies of deleted men_iskneden rows, filled by the trigger below. a_id is not
        ' IDENTITY here, so the trigger can insert the original ids explicitly; an IDENTITY column
        ' would reject explicit values without IDENTITY_INSERT. With tfrm set to tbl_002_, the
        ' table name becomes S_tbl_002_men_iskneden.
        S = "CREATE TABLE [S_tbl_001_men_iskneden] ("
        S = S & " [a_id]                     [int] NOT NULL,"
        S = S & " [a_key]                    [nvarchar] (10) NULL ,"
        S = S & " [a_kod]                    [nvarchar] (20) NULL ,"
        S = S & " [a_adi]                    [nvarchar] (50) NULL ,"
        S = S & " [a_cuser]                  [int] NULL,"
        S = S & " [a_cdate]                  [smalldatetime]  NULL ,"
        S = S & " [a_muser]                  [int] NULL,"
        S = S & " [a_mdate]                  [smalldatetime]  NULL ,"
        ' After Replace this becomes PK_S followed by the prefix, for example
        ' PK_Stbl_002_men_iskneden. Constraint names must be unique within a schema, so it has to
        ' differ from PK_tbl_002_men_iskneden on the live table.
        S = S & " CONSTRAINT  [PK_Stbl_001_men_iskneden] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        S = S.Replace("tbl_001_01_", KUL.tper)
        S = S.Replace("tbl_001_", KUL.tfrm)
        SQL_KOS_2005(B_SQL, S, False)

        S = ""
        ' CREATE TRIGGER has to be the first statement in its batch, so it is sent in its own
        ' call. The column list must match S_tbl_001_men_iskneden column for column. CREATE fails
        ' when the trigger already exists, so a changed trigger body here does not reach existing
        ' databases.
        S = "        CREATE TRIGGER [dbo].[TG_DEL_tbl_001_men_iskneden] "
        ' With tfrm tbl_002_, this reads TG_DEL_tbl_002_men_iskneden on
        ' [dbo].[tbl_002_men_iskneden] after Replace. Each prefix gets its own trigger on its own
        ' table.
        S = S & "              ON  [dbo].[tbl_001_men_iskneden]"
        S = S & "             AFTER DELETE"
        S = S & "          AS "
        S = S & "          BEGIN"
        ' The archive name here is unbracketed and has no schema, but Replace rewrites it the same
        ' way. The trigger therefore inserts into the prefixed archive table.
        S = S & "              INSERT INTO S_tbl_001_men_iskneden "
        S = S & "              ("
        S = S & "               a_id, a_key , a_kod, a_adi, a_cuser, a_cdate, a_muser, a_mdate"
        S = S & "              )"
        S = S & "         SELECT "
        S = S & "               a_id, a_key , a_kod, a_adi, a_cuser, a_cdate, a_muser, a_mdate"
        ' DELETED holds one row per removed row, so one DELETE of five rows writes five archive
        ' rows in a single INSERT. An AFTER trigger runs inside the deleting statement's
        ' transaction. An error here, such as an a_id already in the archive, rolls back the
        ' delete.
        S = S & "         FROM DELETED"
        S = S & "      END"
        S = S.Replace("tbl_001_01_", KUL.tper)
        S = S.Replace("tbl_001_", KUL.tfrm)
        SQL_KOS_2005(B_SQL, S, False)


        S = ""
        ' Runs on every Db_olustur call, including the one inside ADISYON_DBUPDATE. Whether a
        ' second row appears depends on keys of tbl_dbver, which this module does not create.
        ' tbl_dbver has no KUL.tfrm prefix.
        S = "INSERT INTO tbl_dbver"
        ' The outcome is not checked, so the table steps after it run whether the insert succeeds
        ' or not.
        S = S & " ( a_modul , a_nosu )"
        S = S & "VALUES(N'ADISYON'," & Genel.DB_VER & ")"
        SQL_KOS_2005(B_SQL, S, False)

        S = ""
        S = "CREATE TABLE [tbl_001_men_SatDurum] ("
        ' a_id has no IDENTITY, which lets the seed INSERTs below give ids 0, 1 and 2 explicitly.
        S = S & " [a_id]                     [int]  NOT NULL,"
        S = S & " [a_adi]                    [nvarchar] (10) NULL ,"
        S = S & " CONSTRAINT  [PK_tbl_001_men_SatDurum] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        S = S.Replace("tbl_001_01_", KUL.tper)
        S = S.Replace("tbl_001_", KUL.tfrm)
        ' The three seed rows are inserted only when the table has just been created, so repeated
        ' runs do not try to add ids 0, 1 and 2 again.
        If SQL_KOS_2005(B_SQL, S, False) Then
            ' Each seed row is its own call, so a failure of one insert does not stop the other
            ' two. These statements concatenate KUL.tfrm directly instead of using the placeholder
            ' and Replace.
            SQL_KOS_2005(B_SQL, "INSERT INTO " & KUL.tfrm & "men_SatDurum (a_id,a_adi) VALUES (0,'SATIS')", False)
            SQL_KOS_2005(B_SQL, "INSERT INTO " & KUL.tfrm & "men_SatDurum (a_id,a_adi) VALUES (1,'BEDELSIZ')", False)
            SQL_KOS_2005(B_SQL, "INSERT INTO " & KUL.tfrm & "men_SatDurum (a_id,a_adi) VALUES (2,'IKRAM')", False)
        End If

        S = ""
        S = "CREATE TABLE [tbl_001_men_gider] ("
        S = S & " [a_id]                     [int] IDENTITY(1,1) NOT NULL,"
        S = S & " [a_key]                    [nvarchar] (10) NULL ,"
        S = S & " [a_cid]                    [int] NULL,"
        S = S & " [a_kasa_id]                [int] NULL,"
        S = S & " [a_tarih]                  [smalldatetime]  NULL ,"
        S = S & " [a_tutar]                  [float] NULL,"
        S = S & " [a_cuser]                  [int] NULL,"
        S = S & " [a_cdate]                  [smalldatetime]  NULL ,"
        S = S & " [a_muser]                  [int] NULL,"
        S = S & " [a_mdate]                  [smalldatetime]  NULL ,"
        ' Created as nvarchar(512). When ADISYON_DBUPDATE runs, the ALTER COLUMN in Db_Guncelle
        ' widens this column and its archive copy to 2048.
        S = S & " [a_aciklama]               [nvarchar] (512) NULL ,"
        S = S & " [a_ngc_tur]                [int] NULL,"
        S = S & " [a_ngc_id]                 [int] NULL,"
        S = S & " CONSTRAINT  [PK_tbl_001_men_gider] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        S = S.Replace("tbl_001_01_", KUL.tper)
        S = S.Replace("tbl_001_", KUL.tfrm)
        SQL_KOS_2005(B_SQL, S, False)

        S = "CREATE TABLE [tbl_001_men_panuser] ("
        ' Both columns form the key, so each a_panid and a_userid pair can be stored only once,
        ' and a repeated pair is rejected.
        S = S & " [a_panid]                  [int] NOT NULL,"
        S = S & " [a_userid]                 [int] NOT NULL,"
        S = S & " CONSTRAINT  [PK_tbl_001_men_panuser] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_panid], "
        S = S & " [a_userid] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        S = S.Replace("tbl_001_01_", KUL.tper)
        S = S.Replace("tbl_001_", KUL.tfrm)
        SQL_KOS_2005(B_SQL, S, False)

        S = ""
        S = "CREATE TABLE [S_tbl_001_men_gider] ("
        ' a_id has no IDENTITY here, so the trigger can copy the live ids unchanged. The thirteen
        ' columns match men_gider one for one.
        S = S & " [a_id]                     [int] NOT NULL,"
        S = S & " [a_key]                    [nvarchar] (10) NULL ,"
        S = S & " [a_cid]                    [int] NULL,"
        S = S & " [a_kasa_id]                [int] NULL,"
        S = S & " [a_tarih]                  [smalldatetime]  NULL ,"
        S = S & " [a_tutar]                  [float] NULL,"
        S = S & " [a_cuser]                  [int] NULL,"
        S = S & " [a_cdate]                  [smalldatetime]  NULL ,"
        S = S & " [a_muser]                  [int] NULL,"
        S = S & " [a_mdate]                  [smalldatetime]  NULL ,"
        S = S & " [a_aciklama]               [nvarchar] (512) NULL ,"
        S = S & " [a_ngc_tur]                [int] NULL,"
        S = S & " [a_ngc_id]                 [int] NULL,"
        ' With tfrm tbl_002_, this key becomes PK_Stbl_002_men_gider, distinct from the live
        ' table's PK_tbl_002_men_gider.
        S = S & " CONSTRAINT  [PK_Stbl_001_men_gider] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " ) ON [PRIMARY]"
        S = S & " ) ON [PRIMARY]"
        S = S.Replace("tbl_001_01_", KUL.tper)
        S = S.Replace("tbl_001_", KUL.tfrm)
        SQL_KOS_2005(B_SQL, S, False)

        S = ""
        ' Copies every row deleted from men_gider, including multi-row deletes, into
        ' S_tbl_001_men_gider. A column added to men_gider has to be added to the S_ table and to
        ' both lists here, or its value is not kept on delete. An existing trigger is left
        ' unchanged because CREATE fails.
        S = "        CREATE TRIGGER [dbo].[TG_DEL_tbl_001_men_gider] "
        S = S & "              ON  [dbo].[tbl_001_men_gider]"
        S = S & "             AFTER DELETE"
        S = S & "          AS "
        S = S & "          BEGIN"
        S = S & "              INSERT INTO S_tbl_001_men_gider "
        S = S & "              ("
        S = S & "               a_id, a_key , a_cid, a_kasa_id,a_tarih, a_tutar, a_cuser, a_cdate, a_muser, a_mdate, a_aciklama,a_ngc_tur,a_ngc_id"
        S = S & "              )"
        S = S & "         SELECT "
        ' Both lists name the same thirteen columns in the same order. INSERT ... SELECT matches
        ' them by position, not by name, so swapping two entries in one list would swap their
        ' values in the archive.
        S = S & "               a_id, a_key , a_cid,a_kasa_id, a_tarih, a_tutar, a_cuser, a_cdate, a_muser, a_mdate, a_aciklama,a_ngc_tur,a_ngc_id"
        S = S & "         FROM DELETED"
        S = S & "      END"
        S = S.Replace("tbl_001_01_", KUL.tper)
        S = S.Replace("tbl_001_", KUL.tfrm)
        SQL_KOS_2005(B_SQL, S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_caritahsil] ("
        ' The key is (a_tur, a_id), so the same a_id may appear once for each a_tur value.
        S = S & " [a_tur]     [int]  NOT NULL ,"
        S = S & " [a_id]      [int]  NOT NULL ,"
        S = S & " [a_cid]     [int]   NULL ,"
        S = S & " [a_tarih]   [smalldatetime] NULL ,"
        S = S & " [a_tutar]   [float]  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_caritahsil] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_tur], "
        S = S & " [a_id] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY] "
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_gtblson] ("
        S = S & " [a_user]     [int]  NOT NULL ,"
        S = S & " [a_sira]     [int]  NOT NULL ,"
        S = S & " [a_sube]     [int]  NULL ,"
        ' a_subead, a_evrak, a_refkod and a_refadi are NOT NULL without defaults. Every insert
        ' into men_gtblson has to supply all four text values besides the (a_user, a_sira) key.
        S = S & " [a_subead]   [nvarchar] (250)  NOT NULL ,"
        S = S & " [a_ftur]     [int]  NULL ,"
        S = S & " [a_fid]      [int]  NULL ,"
        S = S & " [a_evrak]    [nvarchar] (50)  NOT NULL ,"
        S = S & " [a_refid]    [int]  NULL ,"
        S = S & " [a_etur]     [int]  NULL ,"
        S = S & " [a_eid]      [int]  NULL ,"
        S = S & " [a_tutar]    [float]  NULL ,"
        S = S & " [a_masaadi]  [nvarchar] (100)  NULL ,"
        S = S & " [a_islemyer] [nvarchar] (100)  NULL ,"
        S = S & " [a_tarih]    [smalldatetime] NULL ,"
        S = S & " [a_refkod]   [nvarchar] (50)  NOT NULL ,"
        S = S & " [a_refadi]   [nvarchar] (250)  NOT NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_gtblson] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_user], "
        S = S & " [a_sira] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY] "
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_gtblsonfat] ("
        S = S & " [a_user]     [int]  NOT NULL ,"
        S = S & " [a_sira]     [int]  NOT NULL ,"
        S = S & " [a_sube]     [int]  NULL ,"
        S = S & " [a_ftur]     [int]  NULL ,"
        S = S & " [a_fid]      [int]  NULL ,"
        S = S & " [a_ktarih]   [smalldatetime] NULL ,"
        S = S & " [a_mid]      [int]  NULL ,"
        S = S & " [a_yer]      [nvarchar] (100)  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_gtblsonfat] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_user], "
        S = S & " [a_sira] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY] "
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_smenu] ("
        ' men_smenu has a single column, its key, so it only records which a_id values are
        ' present.
        S = S & " [a_id]    [int] NOT NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_smenu] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_smenugrp] ("
        ' The key is (a_id, a_gadi): each a_id may hold several a_gadi rows, one per distinct
        ' name.
        S = S & " [a_id]     [int] NOT NULL ,"
        S = S & " [a_gadi]   [nvarchar] (100)  NOT NULL ,"
        S = S & " [a_mik]    [float] NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_smenugrp] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id], "
        S = S & " [a_gadi] "
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_smenugstok] ("
        ' men_smenugstok extends that key with a_sid, giving one a_mik per a_id, a_gadi and a_sid
        ' triple.
        S = S & " [a_id]     [int] NOT NULL ,"
        S = S & " [a_gadi]   [nvarchar] (100)  NOT NULL ,"
        S = S & " [a_sid]    [int] NOT NULL ,"
        S = S & " [a_mik]    [float] NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_smenugstok] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id], "
        S = S & " [a_gadi], "
        S = S & " [a_sid] "
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        ' a_yazyol is already part of the new table. That makes the ALTER in Db_Guncelle fail
        ' here, so its 'YAZ.BAT' backfill only reaches databases that lacked the column.
        S = "CREATE TABLE [" & KUL.tfrm & "sube] ("
        S = S & " [a_id]      [int] NOT NULL ,"
        S = S & " [a_kod]     [nvarchar] (10)  NULL ,"
        S = S & " [a_adi]     [nvarchar] (100)  NULL ,"
        S = S & " [a_adres1]  [nvarchar] (100)  NULL ,"
        S = S & " [a_adres2]  [nvarchar] (100)  NULL ,"
        S = S & " [a_adres3]  [nvarchar] (100)  NULL ,"
        S = S & " [a_telefon] [nvarchar] (50)  NULL ,"
        S = S & " [a_vno]     [nvarchar] (50)  NULL ,"
        S = S & " [a_vda]     [nvarchar] (50)  NULL ,"
        S = S & " [a_yazyol]  [nvarchar] (150)  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "sube] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_sube_user] ("
        ' men_sube_user, men_sube_depo and men_masbir are pure pair tables. Both columns form the
        ' key, so a pair can be stored once, and the tables hold no other data.
        S = S & " [a_sid]    [int] NOT NULL ,"
        S = S & " [a_uid]    [int] NOT NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_sube_user] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_sid],"
        S = S & " [a_uid]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_sube_depo] ("
        S = S & " [a_sid]    [int] NOT NULL ,"
        S = S & " [a_did]    [int] NOT NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_sube_depo] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_sid],"
        S = S & " [a_did]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_masbir] ("
        S = S & " [a_amid]   [int] NOT NULL ,"
        S = S & " [a_ymid]   [int] NOT NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_masbir] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_amid],"
        S = S & " [a_ymid]"
        S = S & " ) ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        ' Primary key is (a_id, a_sirax). Two rows may share a_id only if a_sirax differs.
        S = "CREATE TABLE [" & KUL.tfrm & "men_silinen] ("
        S = S & " [a_id]        [int]   NOT NULL ,"
        S = S & " [a_sirax]     [int]   NOT NULL ,"
        S = S & " [a_adno]      [nvarchar] (20)  NULL ,"
        S = S & " [a_cid]       [int]   NULL ,"
        S = S & " [a_mid]       [int]   NULL ,"
        S = S & " [a_sira]      [int]   NULL ,"
        S = S & " [a_sid]       [int]   NULL ,"
        S = S & " [a_mik]       [float] NULL ,"
        S = S & " [a_brf]       [float] NULL ,"
        S = S & " [a_tut]       [float] NULL ,"
        S = S & " [a_not]       [nvarchar] (200)  NULL ,"
        S = S & " [a_tarih]     [smalldatetime] NULL ,"
        S = S & " [a_saat]      [smalldatetime] NULL ,"
        S = S & " [a_userid]    [int]   NULL ,"
        S = S & " [a_sebepid]   [int]   NULL ,"
        ' a_master_id is already here. a_refsira, a_adet, a_mutfakid, a_porsiyon, a_menuid,
        ' a_subeid, a_adsyaz and a_rezervasyonid come only from Db_Guncelle.
        S = S & " [a_master_id] [int]   NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_silinen] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id], "
        S = S & " [a_sirax] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_iptal_neden] ("
        S = S & " [a_id]     [int] NOT NULL ,"
        S = S & " [a_kod]    [nvarchar] (10)  NULL ,"
        S = S & " [a_adi]    [nvarchar] (100)  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_iptal_neden] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_tanim] ("
        ' men_tanim's a_id has no IDENTITY, so its rows are keyed by values supplied on insert.
        S = S & " [a_id]     [int]   NOT NULL ,"
        S = S & " [a_veri1]  [nvarchar] (100)  NULL ,"
        S = S & " [a_veri2]  [nvarchar] (100)  NULL ,"
        S = S & " [a_veri3]  [nvarchar] (100)  NULL ,"
        S = S & " [a_veri4]  [nvarchar] (100)  NULL ,"
        S = S & " [a_yazici] [nvarchar] (30)  NULL ,"
        S = S & " [a_esc1]   [nvarchar] (30)  NULL ,"
        S = S & " [a_esc2]   [nvarchar] (30)  NULL ,"
        S = S & " [a_zaman]  [int] NULL ,"
        S = S & " [a_bekle]  [int] NULL ,"
        S = S & " [a_adsbas]    [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson1]   [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson2]   [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson3]   [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson4]   [nvarchar] (100)  NULL ,"
        S = S & " [a_adsson5]   [nvarchar] (100)  NULL ,"
        S = S & " [a_mamsttik]  [int] NULL ,"
        S = S & " [a_mausttik]  [int] NULL ,"
        S = S & " [a_maugttik]  [int] NULL ,"
        S = S & " [a_hausttik]  [int] NULL ,"
        S = S & " [a_haugttik]  [int] NULL ,"
        S = S & " [a_kisisay]   [int] NULL ,"
        S = S & " [a_carikod]   [int] NULL ,"
        S = S & " [a_panfilt]   [int] NULL ,"
        S = S & " [a_fatyaz]    [int] NULL ,"
        S = S & " [a_fattursec] [int] NULL ,"
        S = S & " [a_ckonek]    [nvarchar] (30)  NULL ,"
        S = S & " [a_chtur]     [nvarchar] (100)  NULL ,"
        S = S & " [a_chgrp]     [nvarchar] (100)  NULL ,"
        S = S & " [a_sgrup1]    [nvarchar] (100)  NULL ,"
        S = S & " [a_sgrup2]    [nvarchar] (100)  NULL ,"
        S = S & " [a_sgrup3]    [nvarchar] (100)  NULL ,"
        S = S & " [a_sgrup4]    [nvarchar] (100)  NULL ,"
        S = S & " [a_adsyazkap]    [int] NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_tanim] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_urunmutfak] ("
        ' The key is (a_mid, a_sid). Each pair can be listed once, and a_noprn is the only other
        ' column.
        S = S & " [a_mid]    [int]   NOT NULL ,"
        S = S & " [a_sid]    [int]   NOT NULL ,"
        S = S & " [a_noprn]  [int]   NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_urunmutfak] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_mid], "
        S = S & " [a_sid] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        ' Primary key is (a_pda, a_sira). a_sira has to be unique per a_pda value, not across the
        ' table.
        S = "CREATE TABLE [" & KUL.tfrm & "men_pdasiparis] ("
        S = S & " [a_pda]    [nvarchar] (20)  NOT NULL ,"
        S = S & " [a_sira]   [int]   NOT NULL ,"
        S = S & " [a_mid]    [int]   NULL ,"
        S = S & " [a_sid]    [int]   NULL ,"
        S = S & " [a_adet]      [int] NULL ,"
        S = S & " [a_porsiyon]  [float] NULL ,"
        S = S & " [a_mik]    [float] NULL ,"
        S = S & " [a_brf]    [float] NULL ,"
        S = S & " [a_tut]    [float] NULL ,"
        S = S & " [a_not]    [nvarchar] (200)  NULL ,"
        S = S & " [a_tarih]  [smalldatetime] NULL ,"
        S = S & " [a_saat]   [smalldatetime] NULL ,"
        S = S & " [a_userid] [int]   NULL ,"
        S = S & " [a_yildiz] [nvarchar] (10)  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_pdasiparis] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_pda], "
        S = S & " [a_sira] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_ozellik] ("
        S = S & " [a_id]          [int] NOT NULL ,"
        S = S & " [a_satyuk]      [nvarchar] (100)  NULL ,"
        S = S & " [a_sutgen]      [nvarchar] (100)  NULL ,"
        S = S & " [a_fontadi]     [nvarchar] (100)  NULL ,"
        S = S & " [a_fontebat]    [nvarchar] (100)  NULL ,"
        S = S & " [a_fontstil]    [nvarchar] (100)  NULL ,"
        S = S & " [a_fonthiza]    [nvarchar] (100)  NULL ,"
        S = S & " [a_yazirenk]    [nvarchar] (100)  NULL ,"
        S = S & " [a_zeminrenk]   [nvarchar] (100)  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_ozellik] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id]"
        S = S & " ) ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        ' The default row with a_id 1 is inserted only when the table has just been created. Later
        ' runs leave any edited row as it is.
        If SQL_KOS(S, False) Then
            ' The column list and the VALUES list both hold nine entries in the same order,
            ' starting with a_id 1.
            S = "INSERT INTO " & KUL.tfrm & "men_ozellik (a_id, a_satyuk, a_sutgen, a_fontadi, a_fontebat, a_fontstil, a_fonthiza, a_yazirenk, a_zeminrenk )"
            S = S & " VALUES "
            S = S & " ( "
            S = S & " 1, "
            ' The numbers 80, 135 and 12 are quoted because every column except a_id is
            ' nvarchar(100). They are stored as text.
            S = S & " '80', "
            S = S & " '135', "
            S = S & " 'Century Gothic', "
            S = S & " '12', "
            S = S & " 'Kalın', "
            S = S & " '32    Ortada Ortala', "
            ' The two color values use the text form that System.Drawing.Color.ToString produces
            ' for named colors.
            S = S & " 'Color [Black]', "
            S = S & " 'Color [White]' "
            S = S & " ) "
            SQL_KOS(S, False)
        End If

        S = "CREATE TABLE [" & KUL.tfrm & "men_masa] ("
        ' men_masa's a_id has no IDENTITY, so the ids are supplied on insert rather than generated
        ' by the server.
        S = S & " [a_id]       [int] NOT NULL ,"
        S = S & " [a_kod]      [nvarchar] (10)  NULL ,"
        S = S & " [a_adi]      [nvarchar] (100)  NULL ,"
        S = S & " [a_sandalye] [int] NULL ,"
        S = S & " [a_tur]      [nvarchar] (100)  NULL ,"
        S = S & " [a_yerid]    [int] NULL ,"
        S = S & " [a_durum]    [nvarchar] (50)  NULL ,"
        S = S & " [a_sira]     [int] NULL ,"
        S = S & " [a_cuser]    [int] NULL ,"
        S = S & " [a_cdate]    [smalldatetime] NULL ,"
        S = S & " [a_ctime]    [smalldatetime] NULL ,"
        S = S & " [a_muser]    [int] NULL ,"
        S = S & " [a_mdate]    [smalldatetime] NULL ,"
        S = S & " [a_mtime]    [smalldatetime] NULL ,"
        S = S & " [a_acsaat]   [smalldatetime] NULL ,"
        S = S & " [a_cariid]   [int] NULL ,"
        S = S & " [a_kisisay]  [int] NULL ,"
        S = S & " [a_t]        [int] NULL ,"
        S = S & " [a_x]        [int] NULL ,"
        S = S & " [a_y]        [int] NULL ,"
        S = S & " [a_w]        [int] NULL ,"
        S = S & " [a_h]        [int] NULL ,"
        S = S & " [a_r]        [int] NULL ,"
        S = S & " [a_adsnosu]  [int] NULL ,"
        S = S & " [a_sube]     [int] NULL ,"
        S = S & " [a_adsbas]   [int] NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_masa] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id]"
        S = S & " ) ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_masa_tahsil] ("
        ' The key is (a_masid, a_sira). a_sira must be unique within each a_masid, and a_id here
        ' is an ordinary nullable column.
        S = S & " [a_masid]      [int] NOT NULL ,"
        S = S & " [a_sira]       [int] NOT NULL ,"
        S = S & " [a_turad]      [nvarchar] (10)  NULL ,"
        S = S & " [a_id]         [int] NULL ,"
        S = S & " [a_tutar]      [float] NULL ,"
        S = S & " [a_master_id]  [int]   NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_masa_tahsil] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_masid],"
        S = S & " [a_sira]"
        S = S & " ) ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_mutfak] ("
        ' men_mutfak already has a_yazyol and a_sube but no a_depo. That column and its backfill
        ' come from Db_Guncelle.
        S = S & " [a_id]       [int] NOT NULL ,"
        S = S & " [a_kod]      [nvarchar] (10)  NULL ,"
        S = S & " [a_adi]      [nvarchar] (100)  NULL ,"
        S = S & " [a_yazyol]   [nvarchar] (150)  NULL ,"
        S = S & " [a_sandalye] [int] NULL ,"
        S = S & " [a_tur]      [nvarchar] (100)  NULL ,"
        S = S & " [a_yerid]    [int] NULL ,"
        S = S & " [a_durum]    [nvarchar] (50)  NULL ,"
        S = S & " [a_sira]     [int] NULL ,"
        S = S & " [a_cuser]    [int] NULL ,"
        S = S & " [a_cdate]    [smalldatetime] NULL ,"
        S = S & " [a_ctime]    [smalldatetime] NULL ,"
        S = S & " [a_muser]    [int] NULL ,"
        S = S & " [a_mdate]    [smalldatetime] NULL ,"
        S = S & " [a_mtime]    [smalldatetime] NULL ,"
        S = S & " [a_sube]     [int] NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_mutfak] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_masayer] ("
        ' men_masayer gets a_yazyol only from Db_Guncelle. a_harita, a_sube, a_gec_mut and
        ' a_merkez are here from the start.
        S = S & " [a_id]       [int] NOT NULL ,"
        S = S & " [a_kod]      [nvarchar] (10)  NULL ,"
        S = S & " [a_adi]      [nvarchar] (100)  NULL ,"
        S = S & " [a_harita]   [nvarchar] (200)  NULL ,"
        S = S & " [a_sira]     [int] NULL ,"
        S = S & " [a_cuser]    [int] NULL ,"
        S = S & " [a_cdate]    [smalldatetime] NULL ,"
        S = S & " [a_ctime]    [smalldatetime] NULL ,"
        S = S & " [a_muser]    [int] NULL ,"
        S = S & " [a_mdate]    [smalldatetime] NULL ,"
        S = S & " [a_mtime]    [smalldatetime] NULL ,"
        S = S & " [a_sube]     [int] NULL ,"
        S = S & " [a_gec_mut]  [int] NULL ,"
        S = S & " [a_merkez]   [int] NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_masayer] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        ' Primary key is (a_mid, a_sira). a_sira has to be unique within each a_mid.
        S = "CREATE TABLE [" & KUL.tfrm & "men_adisyon] ("
        S = S & " [a_mid]           [int]   NOT NULL ,"
        S = S & " [a_sira]          [int]   NOT NULL ,"
        S = S & " [a_sid]           [int]   NULL ,"
        S = S & " [a_adet]          [int]   NULL ,"
        S = S & " [a_porsiyon]      [float] NULL ,"
        S = S & " [a_mik]           [float] NULL ,"
        S = S & " [a_brf]           [float] NULL ,"
        S = S & " [a_tut]           [float] NULL ,"
        S = S & " [a_not]           [nvarchar] (200)  NULL ,"
        ' smalldatetime keeps minutes only and rounds the seconds. 14:30:29 is stored as 14:30,
        ' and 14:30:30 as 14:31.
        S = S & " [a_tarih]         [smalldatetime] NULL ,"
        S = S & " [a_saat]          [smalldatetime] NULL ,"
        S = S & " [a_userid]        [int]   NULL ,"
        S = S & " [a_cid]           [int]   NULL ,"
        S = S & " [a_subeid]        [int]   NULL ,"
        S = S & " [a_mutfakid]      [int]   NULL ,"
        S = S & " [a_mtarih]        [smalldatetime] NULL ,"
        S = S & " [a_msaat]         [smalldatetime] NULL ,"
        S = S & " [a_muserid]       [int]   NULL ,"
        S = S & " [a_ttarih]        [smalldatetime] NULL ,"
        S = S & " [a_tsaat]         [smalldatetime] NULL ,"
        S = S & " [a_tuserid]       [int]   NULL ,"
        S = S & " [a_starih]        [smalldatetime] NULL ,"
        S = S & " [a_ssaat]         [smalldatetime] NULL ,"
        S = S & " [a_suserid]       [int]   NULL ,"
        S = S & " [a_ktarih]        [smalldatetime] NULL ,"
        S = S & " [a_ksaat]         [smalldatetime] NULL ,"
        S = S & " [a_kuserid]       [int]   NULL ,"
        S = S & " [a_durum]         [nvarchar] (50)  NULL ,"
        S = S & " [a_yer]           [nvarchar] (50)  NULL ,"
        S = S & " [a_svkperid]      [int]   NULL ,"
        S = S & " [a_yildiz]        [nvarchar] (10)  NULL ,"
        S = S & " [a_rezervasyonid] [int]   NULL ,"
        S = S & " [a_master_id]     [int]   NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_adisyon] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_mid], "
        S = S & " [a_sira] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_adisyong] ("
        ' men_adisyong has the same key and nearly the same columns as men_adisyon, but no
        ' a_rezervasyonid column.
        S = S & " [a_mid]      [int]   NOT NULL ,"
        S = S & " [a_sira]     [int]   NOT NULL ,"
        S = S & " [a_sid]      [int]   NULL ,"
        S = S & " [a_adet]     [int]   NULL ,"
        S = S & " [a_porsiyon] [float] NULL ,"
        S = S & " [a_mik]      [float] NULL ,"
        S = S & " [a_brf]      [float] NULL ,"
        S = S & " [a_tut]      [float] NULL ,"
        S = S & " [a_not]      [nvarchar] (200)  NULL ,"
        S = S & " [a_tarih]    [smalldatetime] NULL ,"
        S = S & " [a_saat]     [smalldatetime] NULL ,"
        S = S & " [a_userid]   [int]   NULL ,"
        S = S & " [a_cid]      [int]   NULL ,"
        S = S & " [a_subeid]   [int]   NULL ,"
        S = S & " [a_mutfakid] [int]   NULL ,"
        S = S & " [a_mtarih]   [smalldatetime] NULL ,"
        S = S & " [a_msaat]    [smalldatetime] NULL ,"
        S = S & " [a_muserid]  [int]   NULL ,"
        S = S & " [a_ttarih]   [smalldatetime] NULL ,"
        S = S & " [a_tsaat]    [smalldatetime] NULL ,"
        S = S & " [a_tuserid]  [int]   NULL ,"
        S = S & " [a_starih]   [smalldatetime] NULL ,"
        S = S & " [a_ssaat]    [smalldatetime] NULL ,"
        S = S & " [a_suserid]  [int]   NULL ,"
        S = S & " [a_ktarih]   [smalldatetime] NULL ,"
        S = S & " [a_ksaat]    [smalldatetime] NULL ,"
        S = S & " [a_kuserid]  [int]   NULL ,"
        S = S & " [a_durum]    [nvarchar] (50)  NULL ,"
        S = S & " [a_yer]      [nvarchar] (50)  NULL ,"
        S = S & " [a_svkperid] [int]   NULL ,"
        S = S & " [a_yildiz]  [nvarchar] (10)  NULL ,"
        S = S & " [a_master_id]     [int]   NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_adisyong] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_mid], "
        S = S & " [a_sira] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        ' Primary key is (a_adid, a_adsira). a_mid and a_sira are plain columns here and may
        ' repeat.
        S = "CREATE TABLE [" & KUL.tfrm & "men_adskapat] ("
        S = S & " [a_adid]     [int]   NOT NULL ,"
        S = S & " [a_adsira]   [int]   NOT NULL ,"
        S = S & " [a_adno]     [nvarchar] (20)  NULL ,"
        S = S & " [a_cid]      [int]   NULL ,"
        S = S & " [a_mid]      [int]   NULL ,"
        S = S & " [a_sira]     [int]   NULL ,"
        S = S & " [a_sid]      [int]   NULL ,"
        S = S & " [a_adet]     [int]   NULL ,"
        S = S & " [a_porsiyon] [float] NULL ,"
        S = S & " [a_mik]      [float] NULL ,"
        S = S & " [a_brf]      [float] NULL ,"
        S = S & " [a_tut]      [float] NULL ,"
        S = S & " [a_not]      [nvarchar] (200)  NULL ,"
        S = S & " [a_tarih]    [smalldatetime] NULL ,"
        S = S & " [a_saat]     [smalldatetime] NULL ,"
        S = S & " [a_userid]   [int]   NULL ,"
        S = S & " [a_subeid]   [int]   NULL ,"
        S = S & " [a_mutfakid] [int]   NULL ,"
        S = S & " [a_mtarih]   [smalldatetime] NULL ,"
        S = S & " [a_msaat]    [smalldatetime] NULL ,"
        S = S & " [a_muserid]  [int]   NULL ,"
        S = S & " [a_ttarih]   [smalldatetime] NULL ,"
        S = S & " [a_tsaat]    [smalldatetime] NULL ,"
        S = S & " [a_tuserid]  [int]   NULL ,"
        S = S & " [a_starih]   [smalldatetime] NULL ,"
        S = S & " [a_ssaat]    [smalldatetime] NULL ,"
        S = S & " [a_suserid]  [int]   NULL ,"
        S = S & " [a_ktarih]   [smalldatetime] NULL ,"
        S = S & " [a_ksaat]    [smalldatetime] NULL ,"
        S = S & " [a_kuserid]  [int]   NULL ,"
        S = S & " [a_durum]    [nvarchar] (50)  NULL ,"
        S = S & " [a_yer]      [nvarchar] (50)  NULL ,"
        S = S & " [a_svkperid] [int]   NULL ,"
        S = S & " [a_adsnosu] [int]   NULL ,"
        ' a_fatid is here from the start, which lets INDEX_FatId in Db_Guncelle be built on a new
        ' database.
        S = S & " [a_fatid]   [int]   NULL ,"
        S = S & " [a_master_id]     [int]   NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_adskapat] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_adid], "
        S = S & " [a_adsira] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_panmas] ("
        S = S & " [a_pid]    [int]   NOT NULL ,"
        S = S & " [a_adi]    [nvarchar] (100)  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_panmas] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_pid] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_pandet] ("
        ' The key is (a_pid, a_sat, a_sut), so there is one a_sid per combination of the three,
        ' and a_sid itself is required.
        S = S & " [a_pid]    [int]   NOT NULL ,"
        S = S & " [a_sat]    [int]   NOT NULL ,"
        S = S & " [a_sut]    [int]   NOT NULL ,"
        S = S & " [a_sid]    [int]   NOT NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_pandet] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_pid], "
        S = S & " [a_sat], "
        S = S & " [a_sut] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_urundetay] ("
        ' a_not is part of the key and NOT NULL. One a_sid can hold many a_not values but not the
        ' same one twice, and each is limited to 50 characters.
        S = S & " [a_sid]    [int]   NOT NULL ,"
        S = S & " [a_not]    [nvarchar] (50)  NOT NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_urundetay] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_sid], "
        S = S & " [a_not] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        S = "CREATE TABLE [" & KUL.tfrm & "men_menumas] ("
        S = S & " [a_id]     [int] NOT NULL ,"
        S = S & " [a_kod]    [nvarchar] (10)  NULL ,"
        S = S & " [a_adi]    [nvarchar] (100)  NULL ,"
        S = S & " [a_durum]  [nvarchar] (50)  NULL ,"
        S = S & " [a_sira]   [int] NULL ,"
        S = S & " [a_cuser]  [int] NULL ,"
        S = S & " [a_cdate]  [smalldatetime] NULL ,"
        S = S & " [a_ctime]  [smalldatetime] NULL ,"
        S = S & " [a_muser]  [int] NULL ,"
        S = S & " [a_mdate]  [smalldatetime] NULL ,"
        S = S & " [a_mtime]  [smalldatetime] NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_menumas] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        S = "CREATE TABLE [" & KUL.tfrm & "men_menudet] ("
        S = S & " [a_id]     [int] NOT NULL ,"
        S = S & " [a_sid]    [int] NOT NULL ,"
        S = S & " [a_fiyat]  [float] NULL ,"
        ' a_mik is int in this table, unlike the float a_mik in the order tables. A value of 2.5
        ' converted on insert is stored as 2.
        S = S & " [a_mik]    [int] NULL ,"
        S = S & " [a_cuser]  [int] NULL ,"
        S = S & " [a_cdate]  [smalldatetime] NULL ,"
        S = S & " [a_ctime]  [smalldatetime] NULL ,"
        S = S & " [a_muser]  [int] NULL ,"
        S = S & " [a_mdate]  [smalldatetime] NULL ,"
        S = S & " [a_mtime]  [smalldatetime] NULL ,"
        ' The key constraint is named with a _1 suffix, and a DROP CONSTRAINT has to use that
        ' exact name.
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_menudet_1] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id],"
        S = S & " [a_sid]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        S = "CREATE TABLE [" & KUL.tfrm & "men_menu2mas] ("
        S = S & " [a_id]     [int] NOT NULL ,"
        S = S & " [a_kod]    [nvarchar] (10)  NULL ,"
        S = S & " [a_adi]    [nvarchar] (100)  NULL ,"
        S = S & " [a_durum]  [nvarchar] (50)  NULL ,"
        S = S & " [a_sid]    [int] NULL ,"
        S = S & " [a_sira]   [int] NULL ,"
        S = S & " [a_cuser]  [int] NULL ,"
        S = S & " [a_cdate]  [smalldatetime] NULL ,"
        S = S & " [a_ctime]  [smalldatetime] NULL ,"
        S = S & " [a_muser]  [int] NULL ,"
        S = S & " [a_mdate]  [smalldatetime] NULL ,"
        S = S & " [a_mtime]  [smalldatetime] NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_menu2mas] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        S = "CREATE TABLE [" & KUL.tfrm & "men_menu2det] ("
        S = S & " [a_id]     [int] NOT NULL ,"
        S = S & " [a_sid]    [int] NOT NULL ,"
        S = S & " [a_fiyat]  [float] NULL ,"
        S = S & " [a_mik]    [int] NULL ,"
        S = S & " [a_cuser]  [int] NULL ,"
        S = S & " [a_cdate]  [smalldatetime] NULL ,"
        S = S & " [a_ctime]  [smalldatetime] NULL ,"
        S = S & " [a_muser]  [int] NULL ,"
        S = S & " [a_mdate]  [smalldatetime] NULL ,"
        S = S & " [a_mtime]  [smalldatetime] NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_menu2det_1] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id],"
        S = S & " [a_sid]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        ' One row per a_tur value, with a_sayac NOT NULL, so each a_tur value keeps one a_sayac.
        S = "CREATE TABLE [" & KUL.tfrm & "men_max_id] ("
        S = S & " [a_tur]     [int] NOT NULL ,"
        S = S & " [a_sayac]   [int] NOT NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_max_id] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_tur]"
        S = S & " )  ON [PRIMARY] "
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "pda_tanim] ("
        ' pda_tanim is keyed by its a_adi text, up to 200 characters.
        S = S & " [a_adi]      [nvarchar] (200)  NOT NULL ,"
        S = S & " [a_port]     [nvarchar] (100)  NULL ,"
        S = S & " [a_sube]     [int] NULL ,"
        S = S & " [a_yol]      [nvarchar] (200)  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "pda_tanim] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_adi] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY] "
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_pserver] ("
        ' a_id is nvarchar(50), not a number, so the key values are supplied as text on insert.
        S = S & " [a_id]       [nvarchar] (50)  NOT NULL ,"
        S = S & " [a_tur]      [nvarchar] (50)  NULL ,"
        S = S & " [a_pda]      [nvarchar] (50)  NULL ,"
        S = S & " [a_user]     [int]  NULL ,"
        S = S & " [a_tarih]    [smalldatetime] NULL ,"
        S = S & " [a_saat]     [smalldatetime] NULL ,"
        S = S & " [a_komut]    [nvarchar] (250)  NULL ,"
        S = S & " [a_veri]     [text]  NULL ,"
        S = S & " [a_durum]    [nvarchar] (1)  NULL ,"
        S = S & " [a_sube]     [int]  NULL ,"
        S = S & " [a_masa]     [int]  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_pserver] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY] "
        SQL_KOS(S, False)

        S = "CREATE TABLE [" & KUL.tfrm & "men_pserver_arsiv] ("
        ' men_pserver_arsiv repeats men_pserver's columns and types in the same order, so rows can
        ' move between the two column for column.
        S = S & " [a_id]       [nvarchar] (50)  NOT NULL ,"
        S = S & " [a_tur]      [nvarchar] (50)  NULL ,"
        S = S & " [a_pda]      [nvarchar] (50)  NULL ,"
        S = S & " [a_user]     [int]  NULL ,"
        S = S & " [a_tarih]    [smalldatetime] NULL ,"
        S = S & " [a_saat]     [smalldatetime] NULL ,"
        S = S & " [a_komut]    [nvarchar] (250)  NULL ,"
        S = S & " [a_veri]     [text]  NULL ,"
        S = S & " [a_durum]    [nvarchar] (1)  NULL ,"
        S = S & " [a_sube]     [int]  NULL ,"
        S = S & " [a_masa]     [int]  NULL ,"
        S = S & " CONSTRAINT [PK_" & KUL.tfrm & "men_pserver_arsiv] PRIMARY KEY  CLUSTERED "
        S = S & " ("
        S = S & " [a_id] "
        S = S & " )  ON [PRIMARY] "
        S = S & " )  ON [PRIMARY] "
        SQL_KOS(S, False)

        ' No primary key, so duplicate rows are accepted.
        S = "CREATE TABLE [dbo].[" & KUL.tfrm & "men_ysstok]("
        S = S & vbTab & "[a_stokid] [int] NOT NULL,"
        S = S & vbTab & "[a_ysstokid] [nvarchar](50) NOT NULL,"
        S = S & vbTab & "[a_stoktur] [int] NULL"
        S = S & ") ON [PRIMARY]"
        SQL_KOS(S, False)


        ' No primary key, so more than one row can exist.
        S = " CREATE TABLE [dbo].[" & KUL.tfrm & "men_ystanim]("
        S = S & " " & vbTab & "[a_username] [nvarchar](300) NOT NULL,"
        S = S & " " & vbTab & "[a_pass] [nvarchar](300) NOT NULL,"
        S = S & " " & vbTab & "[a_timer] [int] NOT NULL"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        ' The drop-then-create pair rebuilds MASA_ID on every run. On a new table the DROP fails
        ' and the CREATE still runs.
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_adisyon].[MASA_ID]"
        SQL_KOS(S, False)

        S = ""
        ' These DROP and CREATE pairs follow the CREATE TABLE statements for men_adisyon and
        ' men_masa, because CREATE INDEX needs the table to exist.
        S = "CREATE NONCLUSTERED INDEX [MASA_ID] ON [dbo].[" & KUL.tfrm & "men_adisyon] "
        S = S & " ("
        S = S & " [a_mid] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)


        ' No primary key, so the same Id can be stored more than once.
        S = "CREATE TABLE [dbo].[" & KUL.tfrm & "men_yssiparis]("
        S = S & vbTab & "[Id] [nvarchar](50) NOT NULL,"
        S = S & vbTab & "[Durum] [nvarchar](50) NOT NULL,"
        S = S & "  [MenId] [int] NULL"
        S = S & ") ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        ' STOK_ID indexes a_sid, and USER_ID below indexes a_userid, each as a separate
        ' single-column index on men_adisyon.
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_adisyon].[STOK_ID]"
        SQL_KOS(S, False)

        S = ""
        S = "CREATE NONCLUSTERED INDEX [STOK_ID] ON [dbo].[" & KUL.tfrm & "men_adisyon] "
        S = S & " ("
        S = S & " [a_sid] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_adisyon].[USER_ID]"
        SQL_KOS(S, False)

        S = ""
        S = "CREATE NONCLUSTERED INDEX [USER_ID] ON [dbo].[" & KUL.tfrm & "men_adisyon] "
        S = S & " ("
        S = S & " [a_userid] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)

        S = ""
        ' MASA_YER, built on a_yerid, is the only index this method builds on men_masa.
        S = "DROP INDEX [dbo].[" & KUL.tfrm & "men_masa].[MASA_YER]"
        SQL_KOS(S, False)

        S = ""
        S = "CREATE NONCLUSTERED INDEX [MASA_YER] ON [dbo].[" & KUL.tfrm & "men_masa] "
        S = S & " ("
        S = S & " [a_yerid] ASC"
        S = S & " ) ON [PRIMARY]"
        SQL_KOS(S, False)
    End Sub

    ''' <summary>
    ''' Replaces the grid's rows with one row per DataTable row. Values are copied by column name:
    ''' every grid column's Name must exist as a column in Dt, or the DataRow indexer throws. An
    ''' empty Dt leaves the grid empty.
    ''' </summary>
    Public Sub DGV_Data_Yukle(ByRef DGV As DataGridView, ByVal Dt As DataTable)
        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim N As Integer = 0
        ' D, N, TR and A only hold the current cell's value, and their starting values are never
        ' written to the grid.
        Dim D As Double = 0
        Dim TR As Date = Now.Date
        Dim A As String = ""
        ' Existing grid rows are discarded before loading, so calling this twice does not append.
        DGV.Rows.Clear()
        ' When Dt.Rows.Count is 0, the loop bound is -1 and the body never runs.
        For I = 0 To Dt.Rows.Count - 1
            ' Adds one row. The writes below target row RowCount - 1, which is that new row only
            ' when the grid has no new-row placeholder at the end.
            DGV.Rows.Add(1)
            ' For a grid with three columns and a table with two rows, the inner loop visits six
            ' cells. Cells whose value is DBNull are skipped without a write.
            For J = 0 To DGV.Columns.Count - 1
                ' The branch is chosen by the runtime type of each value, not by the column's
                ' declared type. Types with no Case, such as Int64 or Decimal, fall to Case Else
                ' and are written as text through NULA.
                Select Case Dt.Rows(I)(DGV.Columns(J).Name).GetType().ToString()
                    Case "System.String"
                        ' Each branch reads the value again through the NUL helper of the matching
                        ' type, rather than converting the object already fetched for the Select
                        ' Case.
                        A = NULA(Dt, I, DGV.Columns(J).Name)
                        DGV(DGV.Columns(J).Name, DGV.RowCount - 1).Value = A
                    Case "System.Int32"
                        ' CInt converts NULN's result to Integer, so the cell holds an Integer
                        ' whatever type NULN returns.
                        N = CInt(NULN(Dt, I, DGV.Columns(J).Name))
                        DGV(DGV.Columns(J).Name, DGV.RowCount - 1).Value = N
                    Case "System.Double"
                        ' The Double is stored as it is. Any rounding seen in the grid comes from
                        ' the column's display format, not from this code.
                        D = NULD(Dt, I, DGV.Columns(J).Name)
                        DGV(DGV.Columns(J).Name, DGV.RowCount - 1).Value = D
                    ' The text round trip makes the result depend on CDate parsing NULA's string
                    ' under the current culture. Any time part survives only if that string
                    ' carries it.
                    Case "System.DateTime"
                        ' The date is read as text through NULA and parsed back with CDate before
                        ' it is stored in the cell.
                        TR = CDate(NULA(Dt, I, DGV.Columns(J).Name))
                        DGV(DGV.Columns(J).Name, DGV.RowCount - 1).Value = TR
                    ' DBNull leaves the cell at the new row's default value.
                    Case "System.DBNull"
                    Case Else
                        ' Values reach the cell as text here. An Int64 of 5 is stored as a string,
                        ' so the grid sorts and compares such cells as text.
                        DGV(DGV.Columns(J).Name, DGV.RowCount - 1).Value = NULA(Dt, I, DGV.Columns(J).Name)
                End Select
            Next
        Next
    End Sub

End Module
