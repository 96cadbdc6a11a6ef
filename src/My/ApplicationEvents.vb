Imports System.Configuration
Imports eyaz.eyazdll4

Namespace My

    ''' <summary>
    ''' Start: the connection, the table prefixes and the user come from the config file (there is
    ''' no sign-in dialog; the configured user's accounts are read as a sign-in would), then the
    ''' licence check and the schema check run before ANA opens.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Ayarlari_Oku()
            Kullanici_Oku()
            Genel.Lisan_Aktivasyon()
            Genel.Versiyon_Kontrol()
        End Sub

        Public Shared Sub Ayarlari_Oku()
            B_SQL = ConfigurationManager.AppSettings("Baglanti")
            KUL.tfrm = ConfigurationManager.AppSettings("tfrm")
            KUL.tper = ConfigurationManager.AppSettings("tper")
            KUL.KOD = ConfigurationManager.AppSettings("Kullanici")
            ' The code reads and writes dates as day.month.year (CDate(TTAR.TARIH), CStr of a date), as
            ' on its Turkish host; the number format stays, its SQL text needs "." as the decimal separator.
            Dim K As Globalization.CultureInfo = CType(Globalization.CultureInfo.CurrentCulture.Clone(), Globalization.CultureInfo)
            K.DateTimeFormat.ShortDatePattern = "dd.MM.yyyy"
            K.DateTimeFormat.DateSeparator = "."
            K.DateTimeFormat.LongTimePattern = "HH:mm:ss"
            K.DateTimeFormat.ShortTimePattern = "HH:mm"
            Globalization.CultureInfo.DefaultThreadCurrentCulture = K
            Threading.Thread.CurrentThread.CurrentCulture = K
        End Sub

        ''' <summary>The configured user signs in: name, and cash register, bank and depot of tbl_userfrm.</summary>
        Public Shared Sub Kullanici_Oku()
            KUL.ADI = VT_BILGI("tbl_user", "a_id", "a_adi", Val(KUL.KOD))
            Dim T As DataTable = SQL_TABLO("SELECT a_kasaid, a_bankaid, a_depoid FROM tbl_userfrm WHERE a_userid = @u AND a_firma = @f",
                                           New Dictionary(Of String, Object) From {{"u", CLng(Val(KUL.KOD))}, {"f", CLng(Val(KUL.FIRMA))}})
            KUL.ID_KASA = NULN(T, 0, "a_kasaid")
            KUL.ID_BANKA = NULN(T, 0, "a_bankaid")
            KUL.ID_DEPO = NULN(T, 0, "a_depoid")
        End Sub
    End Class
End Namespace
