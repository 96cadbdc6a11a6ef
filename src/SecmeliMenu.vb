' Lets the user fill a selectable set menu: each option group of the menu identified by SecID
' becomes a tab of product buttons, and clicking a product adds or increments a row in DTSec,
' which SecilenleriDuzenle redraws as removable buttons in Panel4. Each group allows its stored
' quantity multiplied by the TMiktar value. When MasaId and MenuId are both set, earlier bill rows
' are copied into DTSec during load. The form's Tag records how it closed: "0" from B_Cik, "1"
' from B_Ekle or SimpleButton1, "2" from SimpleButton2, and DTSec is emptied for "0" and "2".
Imports eyaz.eyazdll4

Public Class SecmeliMenu
    Public SecID As Int64
    Public MasaId As Int64
    Public MenuId As Int64
    ''' <summary>
    ''' Chosen products, one row per product and group with its count in a_miktar; the columns are
    ''' only added in Load, so the table has no schema before the form loads.
    ''' </summary>
    Public DTSec As New DataTable
    ''' <summary>
    ''' Shared by every selection button that SecilenleriDuzenle rebuilds, so each redraw reuses the
    ''' same font.
    ''' </summary>
    Private SecilenFont As New Font("Arial", 9, FontStyle.Bold)
    Private Sub SecmeliMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SORGUSTR As String
        Dim DTGrup As New DataTable
        Dim DTStok As New DataTable
        Dim toplam As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim w As Integer
        Dim h As Integer = 3
        Dim v As Integer = 3

        Dim f As New Font("Arial", 9, FontStyle.Bold)
        Dim btn As DevExpress.XtraEditors.SimpleButton
        Dim xt As DevExpress.XtraTab.XtraTabPage
        ' Starts at "0", so closing the window without any of the buttons leaves the cancel value.
        Tag = "0"
        SORGUSTR = "SELECT a_gadi, a_mik"
        SORGUSTR += " FROM " & KUL.tfrm & "men_smenugrp"
        SORGUSTR += " WHERE(a_id = " & SecID & ")"
        DTGrup = SQL_TABLO(SORGUSTR, "T", False, False, False)
        For i = 0 To DTGrup.Rows.Count - 1
            xt = New DevExpress.XtraTab.XtraTabPage
            If i = 0 Then XtraTabControl3.SelectedTabPage = xt
            xt.Text = NULA(DTGrup, i, "a_gadi")
            xt.Tag = NULN(DTGrup, i, "a_mik")
            xt.Name = "XtbTab" & i
            xt.AutoScroll = True
            XtraTabControl3.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xt})

            ' Layout counters restart for each tab, because every page has its own grid of
            ' buttons.
            h = 3
            v = 3
            w = 0
            toplam = 0

            SORGUSTR = "SELECT " & KUL.tfrm & "stok.a_id, " & KUL.tfrm & "stok.a_adi"
            SORGUSTR += " FROM " & KUL.tfrm & "men_smenugstok INNER JOIN"
            SORGUSTR += " " & KUL.tfrm & "stok ON " & KUL.tfrm & "men_smenugstok.a_sid = " & KUL.tfrm & "stok.a_id"
            SORGUSTR += " WHERE (" & KUL.tfrm & "men_smenugstok.a_id = " & SecID & ")"
            ' Single quotes in the group name are doubled to keep the SQL literal intact.
            SORGUSTR += " AND (" & KUL.tfrm & "men_smenugstok.a_gadi = '" & Replace(NULA(DTGrup, i, "a_gadi"), "'", "''") & "')"
            SORGUSTR += " ORDER BY " & KUL.tfrm & "stok.a_adi"
            DTStok = SQL_TABLO(SORGUSTR, "S", False, False, False)
            j = 0
            While (j <= DTStok.Rows.Count - 1)
                btn = New DevExpress.XtraEditors.SimpleButton()
                btn.Font = f
                btn.Size = New Point(131, 79)
                btn.Text = NULA(DTStok, j, "a_adi")
                btn.Tag = NULN(DTStok, j, "a_id")
                ' Grid of three per row: j=0 sits at (3,3), j=1 at (140,3), j=2 at (277,3); after
                ' j=2 the column offset resets and v becomes 85, so j=3 sits at (3,85).
                btn.Location = New Point(h + toplam, v)
                btn.LookAndFeel.UseDefaultLookAndFeel = False
                btn.LookAndFeel.SkinName = "Lilian"
                btn.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                AddHandler btn.Click, AddressOf X_Urun_Click
                xt.Controls.Add(btn)
                If (j + 1) Mod 3 = 0 Then
                    toplam = 0
                    w = w + 1
                    v = w * 85
                Else : toplam = toplam + 137
                End If
                j += 1
            End While
        Next

        DTSec.Columns.Add("a_id", GetType(Integer))
        DTSec.Columns.Add("a_adi", GetType(String))
        DTSec.Columns.Add("a_gadi", GetType(String))
        DTSec.Columns.Add("a_miktar", GetType(Double))
        DTSec.Columns.Add("a_fiyat", GetType(Double))
        DTSec.Columns.Add("a_iskoran", GetType(Double))
        DTSec.Columns.Add("a_isktutar", GetType(Double))

        XtraTabControl3.Focus()

        Dim DTEskiStok As New DataTable
        ' Both ids are nonzero only when an existing bill entry is being edited.
        If MasaId <> 0 And MenuId <> 0 Then  'düzenlemeden geldiysek
            SORGUSTR = ""
            SORGUSTR = "SELECT        Stok.a_id, Stok.a_adi, Adisyon.a_mik AS a_miktar, Adisyon.a_brf AS a_fiyat, Adisyon.a_iskoran, Adisyon.a_isktutar, GStok.a_gadi"
            SORGUSTR += " FROM " & KUL.tfrm & "men_adisyon AS Adisyon INNER JOIN"
            SORGUSTR += " " & KUL.tfrm & "men_smenugstok AS GStok ON Adisyon.a_sid = GStok.a_sid INNER JOIN"
            SORGUSTR += " " & KUL.tfrm & "stok AS Stok ON GStok.a_sid = Stok.a_id"
            ' Rows are limited to this menu entry on this table, and the join to men_smenugstok
            ' supplies the group name each product belongs to within SecID.
            SORGUSTR += " WHERE (Adisyon.a_menuid =" & MenuId & " ) AND (Adisyon.a_mid = " & MasaId & ") AND (GStok.a_id = " & SecID & ")"
            DTEskiStok = SQL_TABLO(SORGUSTR, "T", False, False, False)
            For i = 0 To DTEskiStok.Rows.Count - 1
                DTSec.Rows.Add(
                NULN(DTEskiStok, i, "a_id"),
                NULA(DTEskiStok, i, "a_adi"),
                NULA(DTEskiStok, i, "a_gadi"),
                NULD(DTEskiStok, i, "a_miktar"),
                NULD(DTEskiStok, i, "a_fiyat"),
                NULD(DTEskiStok, i, "a_iskoran"),
                NULD(DTEskiStok, i, "a_isktutar"))
            Next
            SimpleButton2.Visible = True
            ' Redraws Panel4 so the restored choices show before the user adds any more.
            SecilenleriDuzenle()
        End If


        XtraTabControl3.SelectedTabPage.Focus()
        Lisan_Yukle(B_PRJ, Me)
    End Sub
    Private Sub X_Urun_Click(sender As Object, e As EventArgs)
        Dim DTSTOK As New DataTable
        Dim SORGUSTR As String

        ' The product button carries the stock a_id in Tag and its name in Text; the late-bound
        ' access expects the sender to be one of those buttons.
        Dim suankoID As Long = sender.Tag
        Dim Isim As String = sender.Text
        ' The group comes from the selected tab, which is the page holding the clicked button.
        Dim gadi As String = XtraTabControl3.SelectedTabPage.Text
        Dim miktar As Double = 0
        Dim i As Integer = 0
        Dim Toplam As Double = 0
        'Seçtiğimiz ürünün grup miktarını  (men_smenugrp) alıyoruz..
        SORGUSTR = ""
        SORGUSTR = "SELECT Grp.a_mik AS a_gmik"
        SORGUSTR += " FROM " & KUL.tfrm & "men_smenugrp AS Grp INNER JOIN"
        SORGUSTR += " " & KUL.tfrm & "men_smenugstok AS GStok ON Grp.a_id = GStok.a_id AND Grp.a_gadi = GStok.a_gadi"
        SORGUSTR += " WHERE (Grp.a_id = " & SecID & ") "
        SORGUSTR += " AND (Grp.a_gadi = N'" & Replace(gadi, "'", "''") & "') "
        SORGUSTR += " AND (GStok.a_sid = " & suankoID & ")"

        DTSTOK = SQL_TABLO(SORGUSTR, "T", False, False, False)
        ' Limit per group: with a group quantity of 2 and TMiktar at 3, up to 6 items may be
        ' picked from that group.
        miktar = NULD(DTSTOK, 0, "a_gmik") * TMiktar.L_Deger '5 tane yemek (men_smenugrp)

        'Seçilen grup içindeki eklenmiş toplam sayıyı yanımada saydırıyoruz.( a=2  b=1  c=2 = 5 ) 
        Dim sayac As Double = 0
        Dim s As Integer = 0
        ' Adds up the counts already chosen in this group, e.g. a=2, b=1, c=2 gives 5.
        Dim DR As DataRow() = DTSec.Select("a_gadi='" & Replace(gadi, "'", "''") & "'")
        For s = 0 To DR.Length - 1
            sayac = sayac + Val(DR(s)("a_miktar"))
        Next

        ' The first pick in a group is added with a count of 1 without comparing it to the limit.
        If sayac = 0 Then
            DTSec.Rows.Add(suankoID, Isim, gadi, 1, 0, 0, 0)
            SecilenleriDuzenle()
        Else
            If sayac < miktar Then

                ' A product already chosen in this group has its count raised by one; otherwise a
                ' new row is added. With a limit of 6 and a total of 5, one more click is
                ' accepted, and the next one shows the warning.
                For i = 0 To DTSec.Rows.Count - 1
                    If NULN(DTSec, i, "a_id") = suankoID And NULA(DTSec, i, "a_gadi") = gadi Then
                        DTSec.Rows(i)("a_miktar") = NULD(DTSec, i, "a_miktar") + 1
                        SecilenleriDuzenle()
                        Exit Sub
                    End If
                Next

                DTSec.Rows.Add(suankoID, Isim, gadi, 1, 0, 0, 0)
                SecilenleriDuzenle()
            Else : MKUTU(gadi & " grubu içinden " & miktar & " adet den fazla ürün seçilemez.", "T", "Uyarı") : SecilenleriDuzenle() : Exit Sub
            End If
        End If
    End Sub
    Private Sub X_UrunSil_Click(sender As Object, e As EventArgs)
        Dim suankoID As Long = sender.Tag
        Dim isim As String = sender.Text
        Dim DR As New DataTable
        Dim i As Integer = 0
        ' Walks backwards so deleting rows does not shift the rows still to be checked; every row
        ' with this id is removed, whatever its group, since the button carries only the id.
        For i = DTSec.Rows.Count - 1 To 0 Step -1
            If NULN(DTSec, i, "a_id") = suankoID Then : DTSec.Rows(i).Delete()
            End If
        Next
        SecilenleriDuzenle()
    End Sub
    Private Sub SecilenleriDuzenle()
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim w As Integer = 0
        Dim h As Integer = 3
        Dim v As Integer = 3
        Dim f As Font = SecilenFont
        Dim btn As DevExpress.XtraEditors.SimpleButton
        ' The old buttons are disposed before the collection is cleared, because Clear alone only
        ' detaches them.
        For i = Panel4.Controls.Count - 1 To 0 Step -1
            Panel4.Controls(i).Dispose()
        Next
        Panel4.Controls.Clear()
        For i = 0 To DTSec.Rows.Count - 1
            btn = New DevExpress.XtraEditors.SimpleButton()
            btn.Font = f
            btn.Size = New Point(131, 79)
            ' Shows the product name and its current count on two lines.
            btn.Text = NULA(DTSec, i, "a_adi") & Chr(13) & Chr(10) & NULD(DTSec, i, "a_miktar")
            btn.Tag = NULN(DTSec, i, "a_id")
            btn.Location = New Point(h + k, v)
            btn.LookAndFeel.UseDefaultLookAndFeel = False
            btn.LookAndFeel.SkinName = "Lilian"
            ' Clicking a selection button removes that product from DTSec and redraws the panel.
            AddHandler btn.Click, AddressOf X_UrunSil_Click
            Panel4.Controls.Add(btn)
            If (i + 1) Mod 3 = 0 Then
                k = 0
                w = w + 1
                v = w * 85
            Else : k = k + 137
            End If
        Next
    End Sub
    Private Sub B_Cik_Click(sender As Object, e As EventArgs) Handles B_Cik.Click
        Tag = "0"
        DTSec.Rows.Clear()
        Close()
    End Sub
    Private Sub B_Ekle_Click(sender As Object, e As EventArgs) Handles B_Ekle.Click
        Dim SORGUSTR As String
        Dim DTGRUP As New DataTable
        Dim DR As DataRow()
        Dim suankoID As Long = sender.Tag
        Dim isim As String = sender.Text
        Dim miktar As Double = 0
        Dim i As Integer = 0
        Dim Toplam As Double = 0
        Dim s As Integer = 0
        'Seçtiğimiz ürünün grup miktarını  (men_smenu) alıyoruz..
        SORGUSTR = ""
        ' Group quantities are summed by group name, so several rows with the same name add up to
        ' one limit.
        SORGUSTR = "SELECT a_gadi, SUM(a_mik) AS a_gmik"
        SORGUSTR += " FROM " & KUL.tfrm & "men_smenugrp "
        SORGUSTR += " WHERE (a_id = " & SecID & ") "
        SORGUSTR += " GROUP BY a_gadi"
        DTGRUP = SQL_TABLO(SORGUSTR, "T", False, False, False)

        For i = 0 To DTGRUP.Rows.Count - 1
            miktar = NULD(DTGRUP, i, "a_gmik") * TMiktar.L_Deger '5 tane yemek (men_smenu)
            'Seçilen grup içindeki eklenmiş toplam sayıyı yanımada saydırıyoruz.( a=2  b=1  c=2 = 5 )
            Toplam = 0
            DR = DTSec.Select("a_gadi='" & Replace(NULA(DTGRUP, i, "a_gadi"), "'", "''") & "'")

            For s = 0 To DR.Length - 1
                Toplam = Toplam + Val(DR(s)("a_miktar"))
            Next
            ' Each group must match its limit exactly; the first group with too few or too many
            ' picks stops the save with a warning.
            If Toplam <> miktar Then
                MKUTU(NULA(DTGRUP, i, "a_gadi") & " grubu içinden " & miktar & " Ürün Seçilmelidir.", "T", "Uyarı")
                Exit Sub
            End If
        Next
        Tag = "1"
        Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Closes with "1" without checking the group counts, unlike B_Ekle.
        Tag = "1"
        Close()
    End Sub

    ''' <summary>
    ''' Hides the number pad once the quantity field loses focus.
    ''' </summary>
    Private Sub TMiktar_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TMiktar.xEYAZ_LostFocus
        But_Numarator1.Visible = False
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' Reachable only when the form was opened with an existing entry, since Load makes this
        ' button visible only in that case.
        Tag = "2"
        DTSec.Rows.Clear()
        Close()
    End Sub

    ''' <summary>
    ''' Shows the number pad on top of the other controls when the quantity field is pressed.
    ''' </summary>
    Private Sub TMiktar_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles TMiktar.xEYAZ_MouseDown
        But_Numarator1.Visible = True
        But_Numarator1.BringToFront()
    End Sub
End Class
