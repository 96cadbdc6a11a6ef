Imports Xunit
Imports eyaz.eyazdll4

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's own start, once for the whole run, on the fresh test database that tests/run
''' makes: config, licence check (no licence here: demo mode), schema check, then ANA loads.
''' Message boxes answer at once. With it the helpers the test classes share.
''' </summary>
Public Module Ortam
    Private Basladi As Boolean

    Public Sub Baslat()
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

    Public Function Tablo(sql As String) As DataTable
        Return SQL_TABLO(sql)
    End Function

    ''' <summary>Column n of the first row of the query.</summary>
    Public Function Deger(sql As String) As Double
        Return NULD(Tablo(sql), 0, "n")
    End Function

    ''' <summary>Runs the non-public method ad of nesne: a form's event handler or a control's On… raiser.</summary>
    Public Sub Cagir(nesne As Object, ad As String, ParamArray args As Object())
        nesne.GetType().GetMethod(ad, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(nesne, args)
    End Sub

    ''' <summary>Runs islem on the next modal form of type T once it is open.</summary>
    Public Sub Dialogda(Of T As Form)(islem As Action(Of T))
        Dim zaman As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler zaman.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault
                                   If f Is Nothing OrElse Not f.Visible Then Return
                                   zaman.Stop()
                                   islem(f)
                               End Sub
        zaman.Start()
    End Sub
End Module
