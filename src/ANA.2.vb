' Main MDI window of the application. On load it applies the user's language and menu permissions,
' reads cash-register, shift and printer settings from the database, and reads two device setting
' files. It starts a polling timer when order-service credentials exist and then starts a worker
' thread. Menu items and buttons open the other forms, either maximized inside this window or as
' separate windows; the buttons check a menu permission code first. The window cannot be closed
' until one of the exit paths sets Tag to "ÇIK".
Imports System.IO
Imports System.Text
Imports eyaz.eyazdll4
Partial Public Class ANA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Built here as the form is created and rebuilt in Ana_Load. Val(Trim(...)) gives 0 when
    ''' paket_mod is empty or not numeric.
    ''' </summary>
    Public YET As New menu_yetki(Val(Trim(Genel.paket_mod)))
    Private eskiSiparisSayisi As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Closes the program only when the confirmation answer equals XL_Evet; any other answer leaves
    ''' the program running. Tag is set before End so that ANA_FormClosing does not cancel the
    ''' close. Any error from disposing TEL_YAKALA is ignored so the exit still happens.
    ''' </summary>
    Private Sub ÇıkışToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A05_02.Click
        Dim CEVAP As String
        CEVAP = MKUTU("Programdan Çıkmak İstiyor musunuz ?", "HE", "Uyarı")
        Select Case CEVAP
            Case XL_Evet
                Me.Tag = "ÇIK"
                Try : TEL_YAKALA.Dispose() : Catch ex As Exception : End Try
                ' As the "Programı Kapat" button: End stops the process at once, including the
                ' SQL_Hatalarini_Yakala thread.
                End
        End Select
    End Sub
    ''' <summary>
    ''' Opens Masa maximized inside this window. The other child-form handlers follow the same
    ''' steps: set state Normal, attach to this window, show, then maximize and refresh.
    ''' </summary>
    Private Sub MasaTanımlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A01_06.Click
        Dim A As New Masa
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub
    Private Sub BölümTanımlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A01_04.Click
        Dim A As New Mutfak
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub
    Private Sub AToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Closing is cancelled unless Tag is "ÇIK", so the window cannot be closed any other way. Only
    ''' the two exit handlers (menu A05_02 and button B_Kapat) set that tag.
    ''' </summary>
    Private Sub ANA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The program is already ending when the tag is set: closing again must not exit again.
        If Me.Tag <> "ÇIK" Then e.Cancel = True
    End Sub

    Private Sub ANA_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed

    End Sub
    ''' <summary>
    ''' The order matters here: the language is loaded before the menus are translated, and
    ''' permissions are reset before the current user's (KUL.KOD) are read, so nothing from an
    ''' earlier user carries over. KDV_BARKOD then sets the serial cash-register globals.
    ''' </summary>
    Private Sub Ana_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Lisan_FYukle("Lisan")
        Dim SQLS As String = ""
        Dim TAPLO As New DataTable
        YET = New menu_yetki(Val(Trim(Genel.paket_mod)))
        yetki_sifirla()
        yetki_getir(KUL.KOD)
        Menu_Lisan(MenuStrip1.Items)
        KDV_BARKOD()

        ' Shows the call-capture window at the top-left of this window. A failure here is ignored
        ' so the rest of the load still runs.
        Try
            TEL_YAKALA.MdiParent = Me
            TEL_YAKALA.Location = New Point(0, 0)
            TEL_YAKALA.Show()
        Catch ex As Exception

        End Try

        If VAR_MI("adisyon.jpg") Then Me.BackgroundImage = New Bitmap("adisyon.jpg")
        If VAR_MI("merkez.ini") Then Merkez = True

        ' The caller window is hidden only when the user's a_caller value equals the current
        ' language's word for "Hayır". If the query fails, the window stays visible from the Show
        ' call above.
        Try
            SQLS = "SELECT a_caller "
            SQLS += " FROM " & KUL.tfrm & "men_yetki_user"
            SQLS += " WHERE(a_userid = " & Val(KUL.KOD) & ")"
            TAPLO = SQL_TABLO(SQLS)
            If NULA(TAPLO, 0, "a_caller") = Sozlukde_Bul("Hayır", L_LISAN) Then
                TEL_YAKALA.Visible = False
            Else
                TEL_YAKALA.Visible = True
            End If
        Catch ex As Exception
        End Try

        ' Shifts are enabled only when a_vardiya is exactly 1; values such as 0 or 2 turn them
        ' off.
        Dim TXBX As New DataTable
        SQLS = ""
        SQLS = "SELECT a_vardiya "
        SQLS += " FROM " & KUL.tfrm & "men_tanim"
        TXBX = SQL_TABLO(SQLS, "F")
        If NULN(TXBX, 0, "a_vardiya") = 1 Then
            Vardiya_Kullanim = True
        Else
            Vardiya_Kullanim = False
        End If
        Yazici_Ayarlari_Oku()


        Dim XCTG As A_VerKon = New A_VerKon
        XCTG.Form_Init()

        BARKOD_TURLERI()

        ' A restaurant connection is created only when both the user name and the password are
        ' non-empty.
        yemekSepetiTanimlari = New YemekSepetiTanim(True)
        If yemekSepetiTanimlari.UserName <> "" And yemekSepetiTanimlari.Password <> "" Then
            yemekSepetiRestorani = New YemekSepetiRestoran(yemekSepetiTanimlari.UserName, yemekSepetiTanimlari.Password)
            ' The setting is in seconds, so 30 gives 30000 ms. Timer.Interval must be greater than
            ' zero, so a setting of 0 or less leaves the polling timer off.
            If yemekSepetiTanimlari.Timer > 0 Then
                Timer2.Interval = yemekSepetiTanimlari.Timer * 1000
                Timer2.Enabled = True
            End If
        End If


        ' Each settings file must hold at least three lines, taken in the order code, file and
        ' type. With only two lines, LINES(2) throws after the first two values are assigned, and
        ' the Catch then blanks all three, so a partial configuration never remains.
        Dim LINES() As String
        Try
            LINES = System.IO.File.ReadAllLines("avery-berkel.inf")
            Genel.Avery_berkel_Barek = Trim(LINES(0))
            Genel.Avery_berkel_Dosya = Trim(LINES(1))
            Genel.Avery_berkel_Tur = Trim(LINES(2))
        Catch ex As Exception
            Genel.Avery_berkel_Barek = ""
            Genel.Avery_berkel_Dosya = ""
            Genel.Avery_berkel_Tur = ""
        End Try

        Try
            LINES = System.IO.File.ReadAllLines("digi-rm60.inf")
            Genel.Digi_RM60_Barek = Trim(LINES(0))
            Genel.Digi_RM60_Dosya = Trim(LINES(1))
            Genel.Digi_RM60_Tur = Trim(LINES(2))
        Catch ex As Exception
            Genel.Digi_RM60_Barek = ""
            Genel.Digi_RM60_Dosya = ""
            Genel.Digi_RM60_Tur = ""
        End Try

        ' The thread is created with default settings, so it is a foreground thread and would keep
        ' the process alive after this form closes.
        SQL_TH = New Threading.Thread(AddressOf SQL_Hatalarini_Yakala)
        SQL_TH.Start()

        Lisan_Yukle(B_PRJ, Me)

    End Sub
    ''' <summary>
    ''' Maps a_yazarkasa to the serial cash-register mode. Values 0, 4 and 5 return at once without
    ''' reading kdvbarkod.ini. Values 1 to 3 go on to the file check, so a missing file turns
    ''' SERI_KASA off even though SERI_KASA_TUR is set. For example, value 2 with no file leaves
    ''' SERI_KASA_TUR "BARKOD" and SERI_KASA False. Any other value leaves SERI_KASA_TUR as it was.
    ''' </summary>
    Public Sub KDV_BARKOD()
        Dim SATIR As String = ""

        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim ENG As Integer = 0

        Dim SQLS As String = ""
        Dim TAPLO As New DataTable
        SQLS = ""
        SQLS = "SELECT a_yazarkasa FROM " & KUL.tfrm & "men_tanim"
        TAPLO = SQL_TABLO(SQLS)
        Select Case NULN(TAPLO, 0, "a_yazarkasa")
            Case 0 : SERI_KASA = False : SERI_KASA_TUR = "Yok" : Exit Sub
            Case 1 : SERI_KASA = True : SERI_KASA_TUR = "KDV"
            Case 2 : SERI_KASA = True : SERI_KASA_TUR = "BARKOD"
            Case 3 : SERI_KASA = True : SERI_KASA_TUR = "SPEEDY"
            Case 4 : SERI_KASA = True : SERI_KASA_TUR = "INGENICOKDV" : Exit Sub
            Case 5 : SERI_KASA = True : SERI_KASA_TUR = "INGENICOSTOKADI" : Exit Sub
        End Select

        ' A line is matched by a key appearing anywhere in it, and its value is the text after the
        ' first "=". For example, "Hız = 9600" gives " 9600", which Trim and Val turn into 9600.
        ' When a key appears on several lines, the last one wins. Encoding.Default reads the file
        ' in the system ANSI code page, which the "ı" in "Hız" needs in order to match.
        If VAR_MI("kdvbarkod.ini") Then
            SERI_KASA = True
            Dim AYAR() As String = File.ReadAllLines("kdvbarkod.ini", Encoding.Default)
            ENG = AYAR.Length - 1
            For I = 0 To ENG
                SATIR = AYAR(I)
                If InStr(SATIR, "Port") > 0 Then
                    If InStr(SATIR, "=") > 0 Then
                        SERI_PORT = Trim(Mid(SATIR, InStr(SATIR, "=") + 1, Len(SATIR)))
                    End If
                End If
                If InStr(SATIR, "Hız") > 0 Then
                    If InStr(SATIR, "=") > 0 Then
                        SERI_HIZ = Val(Trim(Mid(SATIR, InStr(SATIR, "=") + 1, Len(SATIR))))
                    End If
                End If
                If InStr(SATIR, "Sure") > 0 Then
                    If InStr(SATIR, "=") > 0 Then
                        SERI_SURE = Val(Trim(Mid(SATIR, InStr(SATIR, "=") + 1, Len(SATIR))))
                    End If
                End If
            Next
        Else
            SERI_KASA = False
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles A01_02.Click
        Dim A As New Masayer
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    ''' <summary>
    ''' satis gets no MdiParent, so it opens as a separate top-level window.
    ''' </summary>
    Private Sub MasalarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A02_03.Click
        Dim A As New satis
        A.WindowState = FormWindowState.Normal
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub
    ''' <summary>
    ''' Db_olustur runs before Db_Guncelle, and the message is shown only after both have returned.
    ''' </summary>
    Private Sub TablolarıOluşturToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A04_01.Click
        FARE(Me, 1)
        Db_olustur()
        Db_Guncelle()

        FARE(Me, 0)
        MKUTU("Tablo oluşturma işlemi tamamlandı", "T", "Bilgi")
    End Sub

    ''' <summary>
    ''' Shown modally, so the main window waits until it is closed.
    ''' </summary>
    Private Sub YazılımHakkındaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A05_01.Click
        Dim A As New A_HAK()
        A.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles A01_07.Click
        Dim A As New harita
        A.WindowState = FormWindowState.Normal
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()

    End Sub

    ''' <summary>
    ''' Only hides the on-screen keyboard button; the menu item below shows it again.
    ''' </summary>
    Private Sub KlavyeyiGizleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A04_04.Click
        Btn_Klavye1.Visible = False
    End Sub

    Private Sub KlavyeyiGösterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A04_05.Click
        Btn_Klavye1.Visible = True
    End Sub



    Private Sub ÜrünPanelTanımlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A01_09.Click
        Dim A As New PANEL
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    Private Sub ÜrünMenüTanımlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A01_10.Click
        Dim A As New Menu
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    Private Sub ÜrünDetayTanımlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A01_13.Click
        Dim A As New urundetay
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    ''' <summary>
    ''' Uses the same permission code as the menu item that opens this module (A02_04). If the user
    ''' lacks that permission, the handler returns without opening anything.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles B_Paket.Click
        If Menu_Yetkisi_Varmi(Val(KUL.KOD), "A02_04") = False Then Exit Sub
        Dim A As New satisH
        A.Text = "T-Set Paket Adisyon Modülü"
        A.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles B_Yerles.Click
        If Menu_Yetkisi_Varmi(Val(KUL.KOD), "A01_07") = False Then Exit Sub
        Dim A As New harita
        A.WindowState = FormWindowState.Normal
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    ''' <summary>
    ''' Checks permission A02_03, the code of the menu item that opens the same table sales form.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles B_Masa.Click
        If Menu_Yetkisi_Varmi(Val(KUL.KOD), "A02_03") = False Then Exit Sub
        Dim A As New satis
        A.WindowState = FormWindowState.Normal
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    ''' <summary>
    ''' Each click creates a new listener window, so several can be open at once.
    ''' </summary>
    Private Sub TelefonAramasıYakalaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A02_07.Click
        Dim A As New Dinleyici
        A.Show()
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles A02_05.Click
        Dim A As New satisH
        A.WindowState = FormWindowState.Normal
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    ''' <summary>
    ''' The phone box is cleared before showing, so the form opens with no number filled in.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles A02_01.Click
        Dim A As New Info_1
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.TELEFON.Text = ""
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    ''' <summary>
    ''' The LEFT OUTER JOIN lists the men_adisyon rows whose a_sid has no matching stok.a_id; a_kod
    ''' is then NULL. A stok row whose own a_kod is NULL also matches. Each listed row is deleted by
    ''' its a_mid and a_sira pair. For example, a row with a_mid 12 and a_sira 3 gives "WHERE a_mid
    ''' = 12 AND a_sira = 3", one statement per row.
    ''' </summary>
    Private Sub BakımToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A04_07.Click

        Dim SQLS As String = ""
        Dim TAPLO As New DataTable
        Dim I As Long = 0
        SQLS = "SELECT " & KUL.tfrm & "men_adisyon.a_mid, " & KUL.tfrm & "men_adisyon.a_sira, " & KUL.tfrm & "men_adisyon.a_sid, " & KUL.tfrm & "stok.a_kod, " & KUL.tfrm & "stok.a_adi"
        SQLS += " FROM " & KUL.tfrm & "men_adisyon LEFT OUTER JOIN"
        SQLS += " " & KUL.tfrm & "stok ON " & KUL.tfrm & "men_adisyon.a_sid = " & KUL.tfrm & "stok.a_id"
        SQLS += " WHERE(" & KUL.tfrm & "stok.a_kod Is NULL)"
        TAPLO = SQL_TABLO(SQLS, "V")
        For I = 0 To TAPLO.Rows.Count - 1
            SQLS = "DELETE "
            SQLS += " FROM " & KUL.tfrm & "men_adisyon"
            SQLS += " WHERE a_mid = " & NULN(TAPLO, I, "a_mid") & " AND a_sira = " & NULN(TAPLO, I, "a_sira") & " "
            SQL_KOS(SQLS)
        Next
        MKUTU("Bakım Tamamlandı", "T", "Bilgi")
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles A01_11.Click
        Dim A As New Menu2
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()

    End Sub


    ''' <summary>
    ''' Opened inside this window at its own size, not maximized.
    ''' </summary>
    Private Sub TanımlarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A04_09.Click
        Dim A As New Tanim
        A.MdiParent = Me
        A.Show()
    End Sub

    ''' <summary>
    ''' Checks A02_05 and opens the same satisH form as the package button, only with a different
    ''' caption. It is not maximized.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles B_Hizli.Click
        If Menu_Yetkisi_Varmi(Val(KUL.KOD), "A02_05") = False Then Exit Sub
        Dim A As New satisH
        A.Text = "T-Set Hızlı Adisyon Modülü"
        A.Show()
    End Sub

    ''' <summary>
    ''' Uses the same caption as B_Paket, so the menu and the button open the module under one
    ''' title.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles A02_04.Click
        Dim A As New satisH
        A.Text = "T-Set Paket Adisyon Modülü"
        A.WindowState = FormWindowState.Normal
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    Private Sub ÜrünİptalNedenleriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A01_15.Click
        Dim A As New Iptal_Neden
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles A03_01.Click
        Dim A As New gunsonu
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles A01_01.Click
        Dim A As New Sube
        A.WindowState = FormWindowState.Normal
        A.MdiParent = Me
        A.Show()
        A.WindowState = FormWindowState.Maximized
        A.Refresh()
    End Sub

End Class
