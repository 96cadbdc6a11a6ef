Imports Xunit
Imports eyaz.eyazdll4

Public Class BaslangicTestleri
    Public Sub New()
        Ortam.Baslat()
    End Sub

    <Fact>
    Public Sub Baslangic_bos_veritabanini_guncel_surume_getirir()
        Assert.Equal(ADISYON.Genel.DB_VER, NULN(Ortam.Tablo("SELECT a_nosu FROM tbl_dbver WHERE a_modul = 'ADISYON'"), 0, "a_nosu"))
        ' a table of Db_olustur and a column that only Db_Guncelle adds
        Assert.Equal(1L, NULN(Ortam.Tablo("SELECT COUNT(*) AS n FROM information_schema.columns WHERE table_name = 'tbl_001_men_adisyon' AND column_name = 'a_satdurum'"), 0, "n"))
        Assert.True(ADISYON.Genel.demo_mod)
        Assert.True(ADISYON.Genel.F_Ana.Visible)
    End Sub

    <Fact>
    Public Sub Max_Bul_sayaci_yazar_ve_okur()
        Dim ilk As Long = ADISYON.Genel.Max_Bul(77)
        Assert.Equal(ilk + 1, ADISYON.Genel.Max_Bul(77))
        Assert.Equal(ilk + 1, NULN(Ortam.Tablo("SELECT a_sayac FROM tbl_001_men_max_id WHERE a_tur = 77"), 0, "a_sayac"))
        ' terminals asking at once, from the first id of a type on, never get the same id
        Dim ids As New Concurrent.ConcurrentBag(Of Long), Ayni As New Threading.Barrier(4)
        Dim Terminaller = Enumerable.Range(0, 4).Select(Function(t) New Threading.Thread(Sub()
                                                                                           Ayni.SignalAndWait()
                                                                                           For k = 1 To 10 : ids.Add(ADISYON.Genel.Max_Bul(79)) : Next
                                                                                       End Sub)).ToList()
        Terminaller.ForEach(Sub(t) t.Start())
        Terminaller.ForEach(Sub(t) t.Join())
        Assert.Equal(40, ids.Distinct().Count())
    End Sub

    <Fact>
    Public Sub Basarisiz_cumle_hata_listesine_ulasir()
        ' A second schema run: its CREATE/ALTER statements fail on the existing tables, and the SQL
        ' error thread that Ana_Load started collects them into Genel.SQL_RC.
        Dim once As Integer = ADISYON.Genel.SQL_RC.Count
        ADISYON.dbmodul.ADISYON_DBUPDATE()
        Dim bitis As Date = Now.AddSeconds(5)
        Do While Now < bitis AndAlso ADISYON.Genel.SQL_RC.Count <= once
            Threading.Thread.Sleep(100)
        Loop
        Assert.Contains("tbl_001_", ADISYON.Genel.SQL_RC(ADISYON.Genel.SQL_RC.Count - 1).Hata_SQL_Cumlesi)
    End Sub
End Class
