Imports Xunit
Imports eyaz.eyazdll4

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's own start, once for the whole run, on the fresh test database that tests/run
''' makes: config, licence check (no licence here: demo mode), schema check, then ANA loads.
''' Message boxes answer at once.
''' </summary>
Public Class Ortam
    Private Shared Basladi As Boolean

    Public Shared Sub Baslat()
        ' Under Mono a modal form that a test's path hides instead of closing leaves the main window
        ' disabled; each test class starts with it usable again.
        If Basladi Then ADISYON.Genel.F_Ana.Enabled = True : Return
        Basladi = True
        OTOMATIK_CEVAP = XL_Evet
        ADISYON.My.MyApplication.Ayarlari_Oku()
        Dim db As String = Environment.GetEnvironmentVariable("ADISYON_TEST_DB")
        If db <> "" Then B_SQL = B_SQL.Replace("Database=adisyon_test", "Database=" & db)
        ADISYON.My.MyApplication.Kullanici_Oku()
        ADISYON.Genel.Lisan_Aktivasyon()
        ADISYON.Genel.Versiyon_Kontrol()
        ADISYON.Genel.F_Ana.Show()
        Application.DoEvents()
    End Sub

    Public Shared Function Tablo(sql As String) As DataTable
        Return SQL_TABLO(sql)
    End Function
End Class
