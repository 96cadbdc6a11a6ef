Imports eyaz.eyazdll4

Partial Module Genel
    ''' <summary>
    ''' One bill header (men_adisyonmas). Bul_Id loads a record into the Kayit_ fields, Duzelt writes
    ''' the fields back to a record, Ekle adds the fields as a new record and returns its id.
    ''' Dates are kept as the screens show them: Kayit_Tarihi as TTAR.TARIH, Kayit_Saati as
    ''' TTAR.SAAT.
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
            SQL &= " WHERE a_id = " & CStr(Id)
            TB = SQL_TABLO(SQL, "T", False, False, False)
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
            SQL &= " a_tarih = " & Tarih_Deger() & ","
            SQL &= " a_saat = " & Saat_Deger() & ","
            SQL &= " a_userid = " & CStr(Kayit_Kullanici_Bilgisi) & ","
            SQL &= " a_mid = " & CStr(Kayit_Masa_Id) & ","
            SQL &= " a_subeid = " & CStr(Kayit_Sube_Id) & ","
            SQL &= " a_not = " & Metin_Deger(Kayit_Notu, 50) & ","
            SQL &= " a_cari_id = " & CStr(Kayit_Cari_Id) & ","
            SQL &= " a_fisno = " & Metin_Deger(Kayit_Fis_Nosu, 30) & ","
            SQL &= " a_kisi_sayisi = " & CStr(Kayit_Kisi_Sayisi) & ","
            SQL &= " a_durum = " & CStr(Kayit_Durum_Bilgisi)
            SQL &= " WHERE a_id = " & CStr(Id)
            Return SQL_KOS(SQL, False)
        End Function

        ''' <summary>
        ''' Adds the fields as a new bill and returns its id; 0 when the insert failed.
        ''' </summary>
        Public Function Ekle() As Long
            Dim SQL As String = ""
            Dim TB As DataTable
            SQL = "INSERT INTO " & KUL.tfrm & "men_adisyonmas"
            SQL &= " (a_tarih, a_saat, a_userid, a_mid, a_subeid, a_not, a_cari_id, a_fisno, a_kisi_sayisi, a_durum)"
            SQL &= " VALUES ("
            SQL &= " " & Tarih_Deger() & ","
            SQL &= " " & Saat_Deger() & ","
            SQL &= " " & CStr(Kayit_Kullanici_Bilgisi) & ","
            SQL &= " " & CStr(Kayit_Masa_Id) & ","
            SQL &= " " & CStr(Kayit_Sube_Id) & ","
            SQL &= " " & Metin_Deger(Kayit_Notu, 50) & ","
            SQL &= " " & CStr(Kayit_Cari_Id) & ","
            SQL &= " " & Metin_Deger(Kayit_Fis_Nosu, 30) & ","
            SQL &= " " & CStr(Kayit_Kisi_Sayisi) & ","
            SQL &= " " & CStr(Kayit_Durum_Bilgisi) & ")"
            If SQL_KOS(SQL, False) = False Then Return 0

            ' The new id is the highest one of this table and user, read right after the insert.
            SQL = "SELECT MAX(a_id) AS a_id"
            SQL &= " FROM " & KUL.tfrm & "men_adisyonmas"
            SQL &= " WHERE a_mid = " & CStr(Kayit_Masa_Id) & " AND a_userid = " & CStr(Kayit_Kullanici_Bilgisi)
            TB = SQL_TABLO(SQL, "T", False, False, False)
            Return NULN(TB, 0, "a_id")
        End Function

        Private Function Tarih_Deger() As String
            If Trim(Kayit_Tarihi) = "" Then Return "NULL"
            Return "'" & Replace(TTAR.TR2UK(Kayit_Tarihi), "'", "''") & "'"
        End Function

        Private Function Saat_Deger() As String
            If Trim(Kayit_Tarihi) = "" OrElse Trim(Kayit_Saati) = "" Then Return "NULL"
            Return "'" & Replace(TTAR.TR2UK(Kayit_Tarihi) & " " & Kayit_Saati, "'", "''") & "'"
        End Function

        Private Function Metin_Deger(ByVal Metin As String, ByVal Uzunluk As Integer) As String
            Return "N'" & Replace(Left(Metin & "", Uzunluk), "'", "''") & "'"
        End Function
    End Class
End Module
