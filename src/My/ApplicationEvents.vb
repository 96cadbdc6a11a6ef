Imports System.Configuration
Imports eyaz.eyazdll4

Namespace My

    ''' <summary>
    ''' Start: the connection, the table prefixes and the user come from the config file (there is
    ''' no sign-in dialog), then the licence check and the schema check run before ANA opens.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Ayarlari_Oku()
            Genel.Lisan_Aktivasyon()
            Genel.Versiyon_Kontrol()
        End Sub

        Public Shared Sub Ayarlari_Oku()
            B_SQL = ConfigurationManager.AppSettings("Baglanti")
            KUL.tfrm = ConfigurationManager.AppSettings("tfrm")
            KUL.tper = ConfigurationManager.AppSettings("tper")
            KUL.KOD = ConfigurationManager.AppSettings("Kullanici")
            KUL.ADI = VT_BILGI("tbl_user", "a_id", "a_adi", Val(KUL.KOD))
        End Sub
    End Class
End Namespace
