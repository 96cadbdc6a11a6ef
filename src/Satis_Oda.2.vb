' Runs a touch screen for selling to hotel rooms, floor by floor. On load, one button is built per
' floor, and the first floor returned is clicked automatically. That click rebuilds the room panel
' with a Kontrol_Odalar tile for each room that has a reservation with status 2. Typing a user
' code and pressing Enter fills the shared KUL object with the user's id, name and form settings.
' It also unlocks the sales tab and sets the sale types and buttons from that user's permission
' row. Later queries read the table prefix from KUL.tfrm.
Imports eyaz.eyazdll4
Partial Public Class Satis_Oda
    Inherits System.Windows.Forms.Form

    Private Sub TextBox4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim Sorgu As String = ""
        Dim dt As New DataTable
        ' Only Enter (character 13) triggers the lookup; marking it handled keeps the key from
        ' reaching the text box.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True

            'KULLANICI SECILIR..................................................
            Sorgu = ""
            Sorgu = "SELECT a_id, a_kod, a_adi"
            Sorgu = Sorgu & " FROM tbl_user"
            ' Single quotes in the typed code are doubled so the text stays inside the SQL string
            ' literal.
            Sorgu = Sorgu & " WHERE (a_kod = '" & Replace(TextBox4.Text, "'", "''") & "')"
            dt = SQL_TABLO(Sorgu, "VERI", False, False, False)
            'KULLANICI SECILIR..................................................
            If NULN(dt, 0, "a_id") = 0 Then
                MKUTU("Kullanıcı Kodu Hatalı. Lütfen Tekrar Deneyiniz.", "T", "Uyarı")
                TextBox4.Text = ""
                TextBox4.Focus()
                Exit Sub
            End If
            KUL.KOD = NULN(dt, 0, "a_id")
            KUL.ADI = NULA(dt, 0, "a_adi")

            'KULLANICI FORM AYARLARI
            Sorgu = ""
            Sorgu = "SELECT a_userid, a_firma, a_depoid, a_kasaid, a_bankaid, a_bbkod"
            Sorgu = Sorgu & " FROM tbl_userfrm"
            ' Settings are matched on both the user just found and KUL.FIRMA, which is already set
            ' before this handler runs.
            Sorgu = Sorgu & " WHERE (a_userid = " & Val(KUL.KOD) & ") AND (a_firma = " & Val(KUL.FIRMA) & ")"
            dt = SQL_TABLO(Sorgu)
            KUL.ID_BANKA = NULN(dt, 0, "a_bankaid")
            KUL.ID_DEPO = NULN(dt, 0, "a_depoid")
            KUL.ID_KASA = NULN(dt, 0, "a_kasaid")
            KUL.PRM_belgeuser = NULN(dt, 0, "a_bbkod")
            'KULLANICI FORM AYARLARI

            GroupBox1.Visible = False
            TabControl2.Visible = True

            'YETKILI INDIRIM VE FIRMA DEGISTIRME SEÇNEKLERI
            ComboBox1.Items.Clear()
            Sorgu = "SELECT a_userid, a_bedelsiz, a_ikram "
            Sorgu = Sorgu & " FROM " & KUL.tfrm & "men_yetki_user"
            Sorgu = Sorgu & " WHERE(a_userid = " & Val(KUL.KOD) & ")"
            dt = eyaz.eyazdll4.SQL_TABLO(Sorgu, "T", False, False, False)

            ' Satış is always added first, so index 0 below always selects it; İkram and Bedelsiz
            ' appear only when their permission column equals XL_Evet.
            ComboBox1.Items.Add("Satış")
            If eyaz.eyazdll4.NULA(dt, 0, "a_ikram") = eyaz.eyazdll4.XL_Evet Then
                ComboBox1.Items.Add("İkram")
            End If

            If eyaz.eyazdll4.NULA(dt, 0, "a_bedelsiz") = eyaz.eyazdll4.XL_Evet Then
                ComboBox1.Items.Add("Bedelsiz")
            End If
            ComboBox1.SelectedIndex = 0
            'YETKILI INDIRIM VE FIRMA DEGISTIRME SEÇNEKLERI

            'yetki
            Sorgu = "SELECT a_userid, a_tutkap, a_urukap, a_adiyaz, a_mutyaz"
            Sorgu = Sorgu & " FROM " & KUL.tfrm & "men_yetki_user"
            Sorgu = Sorgu & " WHERE(a_userid = " & Val(KUL.KOD) & ")"
            dt = eyaz.eyazdll4.SQL_TABLO(Sorgu, "T", False, False, False)

            ' Each button is disabled only when its column equals XL_Hayir exactly; any other
            ' value enables it.
            If NULA(dt, 0, "a_tutkap") = XL_Hayir Then
                Button3.Enabled = False
            Else
                Button3.Enabled = True
            End If

            If NULA(dt, 0, "a_urukap") = XL_Hayir Then
                Button4.Enabled = False
            Else
                Button4.Enabled = True
            End If

            If NULA(dt, 0, "a_adiyaz") = XL_Hayir Then
                Button5.Enabled = False
            Else
                Button5.Enabled = True
            End If
            If NULA(dt, 0, "a_mutyaz") = XL_Hayir Then
                Button14.Enabled = False
            Else
                Button14.Enabled = True
            End If 'yetki

            ' The code is cleared after a successful login as well as after a failed one.
            TextBox4.Text = ""

        End If

    End Sub

    Private Sub Satis_Oda_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Sorgu As String = ""
        Dim dt As New DataTable
        Dim say As Integer = 0

        ' The login group box starts on top, covering the floor and room panels until a user logs
        ' in.
        GroupBox1.BringToFront()
        GroupBox1.Visible = True

        Sorgu = ""
        Sorgu = Sorgu & " SELECT a_id, a_adi "
        Sorgu = Sorgu & "FROM " & KUL.tfrm & "OTL_Katlat"
        dt = eyaz.eyazdll4.SQL_TABLO_2005(B_SQL, Sorgu, "otel", False, False, False, True)

        ' Rows are walked from last to first while each button is appended, so the last control
        ' added belongs to row 0, the first row the query returned.
        For say = dt.Rows.Count - 1 To 0 Step -1
            Dim btn As New DevExpress.XtraEditors.SimpleButton
            btn.Text = NULA(dt, say, "a_adi")
            btn.Name = "SimpleButton" & NULA(dt, say, "a_id")
            ' The floor id kept in Tag is what KatSecmeEvent reads to filter rooms.
            btn.Tag = NULN(dt, say, "a_id")
            btn.ForeColor = Color.Black
            btn.Font = New Font("Verdana", 10, FontStyle.Bold)
            btn.Width = 110
            btn.Height = 50
            btn.LookAndFeel.SkinName = "iMaginary"
            btn.LookAndFeel.UseDefaultLookAndFeel = False
            AddHandler btn.Click, AddressOf KatSecmeEvent
            Me.flw_katlar.Controls.Add(btn)
        Next

        If flw_katlar.Controls.Count <> 0 Then
            Dim btn As DevExpress.XtraEditors.SimpleButton
            ' Clicking the last added button loads the rooms of row 0's floor before any user
            ' acts; with no floors nothing is clicked.
            btn = flw_katlar.Controls(flw_katlar.Controls.Count - 1)
            btn.PerformClick()
        End If
        AdisyonFormIlke(sender, e)

        TextBox4.Focus()

        ' The label shows whatever user KUL holds when the form opens, before a code is typed
        ' here.
        Label6.Text = eyaz.eyazdll4.KUL.ADI
        Label6.Tag = eyaz.eyazdll4.KUL.KOD

        Lisan_Yukle(B_PRJ, Me)

    End Sub

    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click

        ' The Exit Sub after showing the keypad stops the second check from hiding it again in the
        ' same click.
        If Keypad1.Visible = False Then
            Keypad1.Visible = True
            Exit Sub
        End If
        If Keypad1.Visible = True Then
            Keypad1.Visible = False
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the room panel for the floor button that raised the event, using the floor id from
    ''' its Tag.
    ''' </summary>
    Sub KatSecmeEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim sorgu As String = ""
        Dim x As Control

        Dim dtRez As New DataTable
        Dim dtRez2 As DataTable
        Dim dtRez_Veri As New DataTable
        Dim say As Integer = 0

        'FLOWLAYOUTPANEL I TEMIZLEDIGIMIZ INTINI TUTTUGUMUZ YER 
        Do While flw_odalar.Controls.Count > 0
            flw_odalar.Controls(0).Dispose()
        Loop
        flw_odalar.Controls.Clear()


        x = CType(sender, DevExpress.XtraEditors.SimpleButton)
        ' The floor buttons stay disabled while the rooms load, so a second floor cannot start
        ' rebuilding the panel midway.
        flw_katlar.Enabled = False
        sorgu = ""
        sorgu = "SELECT  DISTINCT    Odalar.a_id AS odaid, Odalar.a_kod AS odakod, Odalar.a_adi AS odaadi, Odatur.a_adi AS turadi "
        sorgu = sorgu & " FROM "
        sorgu = sorgu & " " & KUL.tfrm & "OTL_Odalar AS Odalar INNER JOIN"
        sorgu = sorgu & " " & KUL.tfrm & "OTL_Rezervasyon AS Rexervasyon ON Odalar.a_id = Rexervasyon.a_odaid LEFT OUTER JOIN"
        sorgu = sorgu & " " & KUL.tfrm & "OTL_OdaTur AS Odatur ON Odalar.a_turid = Odatur.a_id"
        sorgu = sorgu & " WHERE"
        sorgu = sorgu & " Odalar.a_katid = " & Val(x.Tag)

        ' DISTINCT keeps a room with several status-2 reservations to a single row.
        sorgu = sorgu & " AND  Rexervasyon.a_rezdrmid=2"
        dtRez = SQL_TABLO_2005(B_SQL, sorgu, "otel", False, False, False, True)

        ' The panel stays hidden while tiles are added and is shown again at the end.
        flw_odalar.Visible = False

        For say = 0 To dtRez.Rows.Count - 1

            Dim ker As New Kontrol_Odalar

            sorgu = ""
            sorgu = "SELECT     a_mid"
            sorgu = sorgu & " FROM " & KUL.tfrm & "men_adisyon"
            sorgu = sorgu & " WHERE (a_rezervasyonid IN"
            sorgu = sorgu & " (SELECT     a_id"
            sorgu = sorgu & " FROM " & KUL.tfrm & "OTL_Rezervasyon"
            sorgu = sorgu & " WHERE      (a_odaid = " & NULN(dtRez, say, "odaid") & ")))"
            sorgu = sorgu & " GROUP BY a_mid"
            ' Collects the distinct a_mid values of men_adisyon rows tied to any reservation of
            ' this room, not only status-2 ones.
            dtRez2 = SQL_TABLO_2005(B_SQL, sorgu, "otel", False, False, False, True)

            ker.Adi = NULA(dtRez, say, "odaadi")
            ' BosMu is True when the first a_mid found is nonzero; a room with no such rows gets
            ' False.
            If NULD(dtRez2, 0, "a_mid") <> 0 Then
                ker.BosMu = True
            Else
                ker.BosMu = False
            End If
            ker.Numarasi = NULA(dtRez, say, "odakod")
            ker.Turu = NULA(dtRez, say, "turadi")


            sorgu = ""
            sorgu = "SELECT  Musteri.a_adi + ' ' + Musteri.a_soyadi AS a_adsoyadi"
            sorgu = sorgu & " FROM "
            sorgu = sorgu & " " & KUL.tfrm & "OTL_Odalar AS Odalar INNER JOIN"
            sorgu = sorgu & " " & KUL.tfrm & "OTL_Rezervasyon AS Rexervasyon ON Odalar.a_id = Rexervasyon.a_odaid LEFT OUTER JOIN"
            sorgu = sorgu & " " & KUL.tfrm & "OTL_OdaTur AS Odatur ON Odalar.a_turid = Odatur.a_id INNER JOIN"
            sorgu = sorgu & " " & KUL.tfrm & "OTL_Musteri AS Musteri ON Rexervasyon.a_musid = Musteri.a_id"
            ' If a room has more than one status-2 reservation, only the first guest name returned
            ' (row 0) is shown.
            sorgu = sorgu & " WHERE (a_odaid = " & NULN(dtRez, say, "odaid") & ") AND Rexervasyon.a_rezdrmid=2"


            dtRez2 = SQL_TABLO_2005(B_SQL, sorgu, "otel", False, False, False, True)
            ker.IlgiliKisi = NULA(dtRez2, 0, "a_adsoyadi")
            ' The room id in Tag identifies the tile when its X_Komut event reaches this form.
            ker.Tag = NULA(dtRez, say, "odaid")

            AddHandler ker.X_Komut, AddressOf Me.X_Komut
            Me.flw_odalar.Controls.Add(ker)
        Next

        flw_katlar.Enabled = True
        flw_odalar.Visible = True

        But_Sube1.Yukle0()

    End Sub

    ''' <summary>
    ''' Maps a status text to a flag: XL_BOS gives True, XL_DOLU gives False, and any other text,
    ''' including an empty one, also gives True.
    ''' </summary>
    Function OdaDurumCevir(ByVal Durum As String)
        Select Case Durum
            Case eyaz.eyazdll4.XL_BOS
                Return True
            Case eyaz.eyazdll4.XL_DOLU
                Return False
            Case Else
                Return True
        End Select
    End Function

    Sub Listele4()

        Dim sorgu As String = ""
        Dim dt As New DataTable
        Dim s As Long = 0

        sorgu = ""
        sorgu = "SELECT a_pid, a_adi"
        sorgu = sorgu & " FROM " & KUL.tfrm & "men_panmas"
        sorgu = sorgu & " ORDER BY a_adi"
        dt = SQL_TABLO(sorgu, "VERI", False, False, False)

        ListBox4.Items.Clear()
        For s = 0 To dt.Rows.Count - 1
            ' Each item is the name passed through Yasla with width 100 and "SOL", then a space
            ' and a_pid, so the id follows the name in every item.
            ListBox4.Items.Add(eyaz.eyazdll4.Yasla(NULA(dt, s, "a_adi"), 100, "SOL") & " " & NULA(dt, s, "a_pid"))
        Next s

    End Sub

End Class
