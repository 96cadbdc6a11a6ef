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
    ''' Reads the scale label layouts at start (ANA's Load). Only declared for now: the layouts stay
    ''' empty, so every scanned code is looked up as a plain product code.
    ''' </summary>
    Public Sub BARKOD_TURLERI()

    End Sub
#End Region

    ''' <summary>
    ''' Posts the parts of package product StokId after a transfer-request line (DEPISTEK). Only
    ''' declared for now: package contents come with a later issue.
    ''' </summary>
    Public Sub paket_stok(ByVal StokId As Long)

    End Sub

    ''' <summary>
    ''' Production stock movement for uretim_emri: the same posting as tahsilat.STOK_ISLE (consumption
    ''' slip 52 and receipt slip 51 of recipe Akod), run through a tahsilat that is never shown.
    ''' </summary>
    Public Sub STOK_ISLE(ByRef UG_51 As Long, ByRef UC_52 As Long, ByVal DEPO As Long, ByVal Akod As String, ByVal UMik As Double)
        Using T As New tahsilat
            T.STOK_ISLE(UG_51, UC_52, DEPO, Akod, UMik)
        End Using
    End Sub

End Module
