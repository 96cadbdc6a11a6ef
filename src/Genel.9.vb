Imports eyaz.eyazdll4

Partial Module Genel

#Region "BELGE KILIT"
    ''' <summary>
    ''' Locks document Id for the current user in men_kilit (listed by BELGE_KILIT). False, after
    ''' a message, when another user holds the lock; True when the lock is this user's, already or
    ''' now. men_kilit keys a lock by the document id alone, so FormAdi and Tur only name the caller.
    ''' </summary>
    Public Function Belge_Kilitle(ByVal FormAdi As String, ByVal Tur As Long, ByVal Id As Long, Optional ByVal Secenek As Long = 0) As Boolean
        Dim SQL As String = ""
        Dim TB As DataTable
        If Id = 0 Then Return True
        Dim PRM As New Dictionary(Of String, Object) From {{"@id", Id}, {"@user", CLng(Val(KUL.KOD))}, {"@tarih", Date.Today}, {"@saat", Date.Now}}
        SQL = "SELECT a_id, a_user"
        SQL &= " FROM " & KUL.tfrm & "men_kilit"
        SQL &= " WHERE a_id = @id"
        TB = SQL_TABLO(SQL, PRM)
        If TB.Rows.Count <> 0 Then
            If NULN(TB, 0, "a_user") = CLng(Val(KUL.KOD)) Then Return True
            MKUTU("Belge başka bir kullanıcı tarafından kullanılıyor.", "T", "Uyarı")
            Return False
        End If
        SQL = "INSERT INTO " & KUL.tfrm & "men_kilit (a_id, a_user, a_tarih, a_saat)"
        SQL &= " VALUES (@id, @user, @tarih, @saat)"
        ' Two users locking at the same moment: the key lets only one insert through.
        If SQL_KOS(SQL, PRM) = False Then
            MKUTU("Belge başka bir kullanıcı tarafından kullanılıyor.", "T", "Uyarı")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' True when document Id is locked by another user.
    ''' </summary>
    Public Function Belge_Kilitli_mi(ByVal FormAdi As String, ByVal Tur As Long, ByVal Id As Long, Optional ByVal Secenek As Long = 0) As Boolean
        Dim SQL As String = ""
        Dim TB As DataTable
        If Id = 0 Then Return False
        SQL = "SELECT a_id, a_user"
        SQL &= " FROM " & KUL.tfrm & "men_kilit"
        SQL &= " WHERE a_id = @id AND a_user <> @user"
        TB = SQL_TABLO(SQL, New Dictionary(Of String, Object) From {{"@id", Id}, {"@user", CLng(Val(KUL.KOD))}})
        Return TB.Rows.Count <> 0
    End Function

    ''' <summary>
    ''' Releases the current user's lock on document Id, if any.
    ''' </summary>
    Public Sub Belge_Ac(ByVal FormAdi As String, ByVal Tur As Long, ByVal Id As Long, Optional ByVal Secenek As Long = 0)
        Dim SQL As String = ""
        If Id = 0 Then Exit Sub
        SQL = "DELETE FROM " & KUL.tfrm & "men_kilit"
        SQL &= " WHERE a_id = @id AND a_user = @user"
        SQL_KOS(SQL, New Dictionary(Of String, Object) From {{"@id", Id}, {"@user", CLng(Val(KUL.KOD))}})
    End Sub
#End Region

#Region "TERAZI BARKOD"
    ''' <summary>
    ''' Scale label layouts by barcode prefix 25 to 29, read by satisH: a prefix is in use when its
    ''' TERAZI_nn is not empty; _BBAS/_BMIK give the start and length of the product code,
    ''' _MBAS/_MMIK those of the quantity, _GRAD the unit ("GR" grams, "AD" pieces).
    ''' </summary>
    Public TERAZI_25 As String = ""
    Public TERAZI_25_BBAS As Integer = 0
    Public TERAZI_25_BMIK As Integer = 0
    Public TERAZI_25_MBAS As Integer = 0
    Public TERAZI_25_MMIK As Integer = 0
    Public TERAZI_25_GRAD As String = ""
    Public TERAZI_26 As String = ""
    Public TERAZI_26_BBAS As Integer = 0
    Public TERAZI_26_BMIK As Integer = 0
    Public TERAZI_26_MBAS As Integer = 0
    Public TERAZI_26_MMIK As Integer = 0
    Public TERAZI_26_GRAD As String = ""
    Public TERAZI_27 As String = ""
    Public TERAZI_27_BBAS As Integer = 0
    Public TERAZI_27_BMIK As Integer = 0
    Public TERAZI_27_MBAS As Integer = 0
    Public TERAZI_27_MMIK As Integer = 0
    Public TERAZI_27_GRAD As String = ""
    Public TERAZI_28 As String = ""
    Public TERAZI_28_BBAS As Integer = 0
    Public TERAZI_28_BMIK As Integer = 0
    Public TERAZI_28_MBAS As Integer = 0
    Public TERAZI_28_MMIK As Integer = 0
    Public TERAZI_28_GRAD As String = ""
    Public TERAZI_29 As String = ""
    Public TERAZI_29_BBAS As Integer = 0
    Public TERAZI_29_BMIK As Integer = 0
    Public TERAZI_29_MBAS As Integer = 0
    Public TERAZI_29_MMIK As Integer = 0
    Public TERAZI_29_GRAD As String = ""

    ''' <summary>
    ''' Reads the scale label layouts at start (ANA's Load). No file, table or setting for them is
    ''' named anywhere in the code (the scale files it names, avery-berkel.inf and digi-rm60.inf,
    ''' are read by ANA's Load into Avery_berkel_* / Digi_RM60_*), so the layouts stay empty and
    ''' every scanned code is looked up as a plain product code.
    ''' </summary>
    Public Sub BARKOD_TURLERI()

    End Sub
#End Region

    ''' <summary>
    ''' The parts of package product StokId (a_kod, a_mik per one package): its product tree,
    ''' uagacmas by the card's code with the lines in uagacdet. DEPISTEK adds them as lines.
    ''' </summary>
    Public Function paket_stok(ByVal StokId As Long) As DataTable
        Dim SQL As String = "SELECT STK.a_kod, UD.a_mik"
        SQL &= " FROM " & KUL.tper & "uagacmas AS UM INNER JOIN " & KUL.tper & "uagacdet AS UD ON UM.a_tur = UD.a_tur AND UM.a_id = UD.a_id"
        SQL &= " INNER JOIN " & KUL.tfrm & "stok AS STK ON UD.a_stok_id = STK.a_id"
        SQL &= " WHERE UM.a_kod = (SELECT a_kod FROM " & KUL.tfrm & "stok WHERE a_id = @stok)"
        Return SQL_TABLO(SQL, New Dictionary(Of String, Object) From {{"@stok", StokId}})
    End Function

    ''' <summary>
    ''' Production stock movement for uretim_emri: the same posting as tahsilat.STOK_ISLE (consumption
    ''' slip 52 and receipt slip 51 of recipe Akod), run through a tahsilat that is never shown.
    ''' </summary>
    Public Sub STOK_ISLE(ByRef UG_51 As Long, ByRef UC_52 As Long, ByVal DEPO As Long, ByVal Akod As String, ByVal UMik As Double)
        Using T As New tahsilat
            T.STOK_ISLE(UG_51, UC_52, DEPO, Akod, UMik)
        End Using
    End Sub

    ''' <summary>The columns men_adisyon and men_adisyong share: a bill line moves between them whole.</summary>
    Public Const ADS_KOLON As String = "a_yildiz, a_mid, a_sira, a_sid, a_adet, a_porsiyon, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, a_durum, a_yer, a_cid, a_subeid, a_mutfakid, a_satdurum, a_iskoran, a_isktutar, a_master_id, a_mali, a_menuid, a_refsira, a_svkperid, a_mtarih, a_msaat, a_muserid, a_ttarih, a_tsaat, a_tuserid, a_starih, a_ssaat, a_suserid, a_ktarih, a_ksaat, a_kuserid"

    ''' <summary>
    ''' The split payment (tahsilat) of bill AdisyonNo on table MasaId, ready to show: the lines are
    ''' copied into men_adisyong, which tahsilat shares out into payment groups (men_adskapat a_adid
    ''' = the next id); a paid group leaves men_adisyon.
    ''' </summary>
    Public Function Parcali_Tahsilat(ByVal MasaId As Long, ByVal AdisyonNo As Long, ByVal CariId As Long) As tahsilat
        Dim P As New Dictionary(Of String, Object) From {{"m", MasaId}, {"a", AdisyonNo}}
        SQL_KOS("DELETE FROM " & KUL.tfrm & "men_adisyong WHERE a_mid = @m", P)
        SQL_KOS("INSERT INTO " & KUL.tfrm & "men_adisyong (" & ADS_KOLON & ") SELECT " & ADS_KOLON & " FROM " & KUL.tfrm & "men_adisyon WHERE a_mid = @m AND a_master_id = @a", P)
        Dim F As New tahsilat
        F.MAID = MasaId
        F.ADID = NULN(SQL_TABLO("SELECT MAX(a_adid) AS a FROM " & KUL.tfrm & "men_adskapat", "T"), 0, "a") + 1
        F.CID = CariId
        F.FIS_NO = AdisyonNo
        F.L_ANOSU.Text = AdisyonNo
        Return F
    End Function

    ''' <summary>
    ''' The "..." of a payment line: a list of the cash registers (Tablo "kasa") or banks ("banka");
    ''' the chosen one goes to the button (Tag = id, Text = name). With Varsayilan the user's own
    ''' account (KUL.ID_KASA / ID_BANKA, else tbl_userfrm) is set without a list.
    ''' </summary>
    Public Sub Hesap_Sec(ByVal B As Control, ByVal Tablo As String, Optional ByVal Varsayilan As Boolean = False)
        If Varsayilan Then
            Dim Id As Long = Val(If(Tablo = "kasa", KUL.ID_KASA, KUL.ID_BANKA))
            If Id = 0 Then Id = NULN(SQL_TABLO("SELECT a_" & Tablo & "id AS id FROM tbl_userfrm WHERE a_userid = @u", New Dictionary(Of String, Object) From {{"u", CLng(Val(KUL.KOD))}}), 0, "id")
            B.Tag = Id
            B.Text = VT_BILGI(KUL.tfrm & Tablo, "a_id", "a_adi", Id)
            Exit Sub
        End If
        Dim T As DataTable = SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & Tablo & " ORDER BY a_id", "T")
        Dim M As New ContextMenuStrip
        For i As Integer = 0 To T.Rows.Count - 1
            Dim Id As Long = NULN(T, i, "a_id"), Ad As String = NULA(T, i, "a_adi")
            M.Items.Add(Ad, Nothing, Sub()
                                         B.Tag = Id
                                         B.Text = Ad
                                     End Sub)
        Next
        M.Show(B, 0, B.Height)
    End Sub

    ''' <summary>
    ''' The lines of bill AdisyonNo on table MasaId into the sale screen's grid; returns the bill's
    ''' total (lines less their discounts).
    ''' </summary>
    Public Function Adisyon_Satirlari(ByVal MasaId As Long, ByVal AdisyonNo As Long, ByVal XGrid1 As eyaz.XGrid) As Double
        Dim SQL As String = "SELECT A.a_yildiz, A.a_mid, A.a_sira, A.a_sid, S.a_adi, A.a_adet, A.a_porsiyon, A.a_mik, A.a_brf, A.a_tut, A.a_isktutar, A.a_not, A.a_menuid"
        SQL &= " FROM " & KUL.tfrm & "men_adisyon AS A LEFT JOIN " & KUL.tfrm & "stok AS S ON S.a_id = A.a_sid"
        SQL &= " WHERE A.a_mid = @m AND A.a_master_id = @a ORDER BY A.a_sira"
        Dim T As DataTable = SQL_TABLO(SQL, New Dictionary(Of String, Object) From {{"@m", CInt(MasaId)}, {"@a", CInt(AdisyonNo)}})
        XGrid1.DataSource = T
        Dim TOP As Double = 0
        For I As Integer = 0 To T.Rows.Count - 1
            TOP += NULD(T, I, "a_tut") - NULD(T, I, "a_isktutar")
        Next
        Return TOP
    End Function

End Module
