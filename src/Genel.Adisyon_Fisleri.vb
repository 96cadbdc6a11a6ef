Imports eyaz.eyazdll4

Partial Module Genel
    ''' <summary>
    ''' One bill header (men_adisyonmas). Bul_Id loads a record into the Kayit_ fields, Duzelt writes
    ''' the fields back to a record, Ekle adds the fields as a new record and returns its id.
    ''' Dates are kept as the screens show them: Kayit_Tarihi as TTAR.TARIH (dd.MM.yyyy), Kayit_Saati
    ''' as TTAR.SAAT (HH:mm:ss).
    ''' </summary>
    Public Class Adisyon_Fisleri
        Public Kayit_Tarihi As String = ""
        Public Kayit_Saati As String = ""
        Public Kayit_Masa_Id As Long = 0
        Public Kayit_Sube_Id As Long = 0
        Public Kayit_Cari_Id As Long = 0
        Public Kayit_Kisi_Sayisi As Long = 0
        ''' <summary>
        ''' 0 = open; above 1 the bill counts as closed.
        ''' </summary>
        Public Kayit_Durum_Bilgisi As Long = 0
        Public Kayit_Kullanici_Bilgisi As Long = 0
        Public Kayit_Notu As String = ""
        Public Kayit_Fis_Nosu As String = ""

        ''' <summary>
        ''' Loads bill Id into the fields. False when there is no such bill; the fields are then left
        ''' as they were.
        ''' </summary>
        Public Function Bul_Id(ByVal Id As Long) As Boolean
            Dim SQL As String = ""
            Dim TB As DataTable
            SQL = "SELECT a_id, a_tarih, a_saat, a_userid, a_mid, a_subeid, a_not, a_cari_id, a_fisno, a_kisi_sayisi, a_durum"
            SQL &= " FROM " & KUL.tfrm & "men_adisyonmas"
            SQL &= " WHERE a_id = @id"
            TB = SQL_TABLO(SQL, New Dictionary(Of String, Object) From {{"@id", Id}})
            If TB.Rows.Count = 0 Then Return False

            Kayit_Tarihi = ""
            Kayit_Saati = ""
            If IsDate(TB.Rows(0).Item("a_tarih")) Then Kayit_Tarihi = CDate(TB.Rows(0).Item("a_tarih")).ToString("dd.MM.yyyy")
            If IsDate(TB.Rows(0).Item("a_saat")) Then Kayit_Saati = CDate(TB.Rows(0).Item("a_saat")).ToString("HH:mm:ss")
            Kayit_Kullanici_Bilgisi = NULN(TB, 0, "a_userid")
            Kayit_Masa_Id = NULN(TB, 0, "a_mid")
            Kayit_Sube_Id = NULN(TB, 0, "a_subeid")
            Kayit_Notu = NULA(TB, 0, "a_not")
            Kayit_Cari_Id = NULN(TB, 0, "a_cari_id")
            Kayit_Fis_Nosu = NULA(TB, 0, "a_fisno")
            Kayit_Kisi_Sayisi = NULN(TB, 0, "a_kisi_sayisi")
            Kayit_Durum_Bilgisi = NULN(TB, 0, "a_durum")
            Return True
        End Function

        ''' <summary>
        ''' Writes the fields to bill Id. True when the update ran.
        ''' </summary>
        Public Function Duzelt(ByVal Id As Long) As Boolean
            Dim SQL As String = ""
            SQL = "UPDATE " & KUL.tfrm & "men_adisyonmas SET"
            SQL &= " a_tarih = @tarih, a_saat = @saat, a_userid = @userid, a_mid = @mid, a_subeid = @subeid,"
            SQL &= " a_not = @not, a_cari_id = @cariid, a_fisno = @fisno, a_kisi_sayisi = @kisi, a_durum = @durum"
            SQL &= " WHERE a_id = @id"
            Dim PRM As Dictionary(Of String, Object) = Degerler()
            PRM.Add("@id", Id)
            Return SQL_KOS(SQL, PRM)
        End Function

        ''' <summary>
        ''' Adds the fields as a new bill and returns its id; 0 when the insert failed.
        ''' </summary>
        Public Function Ekle() As Long
            Dim SQL As String = ""
            Dim TB As DataTable
            SQL = "INSERT INTO " & KUL.tfrm & "men_adisyonmas"
            SQL &= " (a_tarih, a_saat, a_userid, a_mid, a_subeid, a_not, a_cari_id, a_fisno, a_kisi_sayisi, a_durum)"
            SQL &= " VALUES (@tarih, @saat, @userid, @mid, @subeid, @not, @cariid, @fisno, @kisi, @durum)"
            If SQL_KOS(SQL, Degerler()) = False Then Return 0

            ' The new id is the highest one of this table and user, read right after the insert.
            SQL = "SELECT MAX(a_id) AS a_id"
            SQL &= " FROM " & KUL.tfrm & "men_adisyonmas"
            SQL &= " WHERE a_mid = @mid AND a_userid = @userid"
            TB = SQL_TABLO(SQL, New Dictionary(Of String, Object) From {{"@mid", Kayit_Masa_Id}, {"@userid", Kayit_Kullanici_Bilgisi}})
            Return NULN(TB, 0, "a_id")
        End Function

        ''' <summary>
        ''' The fields as statement parameters. An empty or unreadable date or time is stored as NULL;
        ''' the note and slip number are cut to their column sizes (50 and 30).
        ''' </summary>
        Private Function Degerler() As Dictionary(Of String, Object)
            Dim TARIH As Date
            Dim SAAT As TimeSpan
            Dim V_TARIH As Object = Nothing
            Dim V_SAAT As Object = Nothing
            If Date.TryParseExact(Trim(Kayit_Tarihi), New String() {"dd.MM.yyyy", "d.M.yyyy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, TARIH) Then
                V_TARIH = TARIH
                If TimeSpan.TryParse(Trim(Kayit_Saati), Globalization.CultureInfo.InvariantCulture, SAAT) Then V_SAAT = TARIH.Add(SAAT)
            End If
            Return New Dictionary(Of String, Object) From {
                {"@tarih", V_TARIH}, {"@saat", V_SAAT},
                {"@userid", Kayit_Kullanici_Bilgisi}, {"@mid", Kayit_Masa_Id}, {"@subeid", Kayit_Sube_Id},
                {"@not", Left(Kayit_Notu & "", 50)}, {"@cariid", Kayit_Cari_Id},
                {"@fisno", Left(Kayit_Fis_Nosu & "", 30)}, {"@kisi", Kayit_Kisi_Sayisi},
                {"@durum", Kayit_Durum_Bilgisi}}
        End Function
    End Class
End Module
