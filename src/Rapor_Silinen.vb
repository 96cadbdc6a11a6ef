' Lets the user pick a date range and a branch, then shows the matching rows of the men_silinen
' table in a report. On load, both date boxes get TTAR.TARIH, and ComboBox1 gets an entry with id
' "0" followed by one entry per branch row. Choosing an entry stores it in the public field aa.
' Button1 reads aa and the two dates, builds a one-row header table and the detail query, and
' passes both to an FR_Goster form with res_silinen.frx.
Imports eyaz.eyazdll4

Public Class Rapor_Silinen

    Public aa As CBLBidad

    Private Sub Rapor_Silinen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SSQL As String = ""
        Dim I, R As Integer
        Dim SQLTB As New DataTable

        TbTarih1.TextBox1.Text = TTAR.TARIH
        TbTarih2.TextBox1.Text = TTAR.TARIH

        SSQL = "SELECT a_id, a_adi from " & KUL.tfrm & "sube"

        SQLTB = SQL_TABLO(SSQL, "sube", True, True, True)

        ' The "0" id marks "all branches"; Button1 skips the branch filter when the id converts to
        ' 0.
        ComboBox1.Items.Add(New CBLBidad("0", Sozlukde_Bul("Tümü...", L_LISAN)))
        R = SQLTB.Rows.Count
        ' Rows are read at index I - 1; with no branch rows the loop does not run and only the
        ' "all" entry remains.
        For I = 1 To R
            ComboBox1.Items.Add(New CBLBidad(NULN(SQLTB, I - 1, "a_id"), NULA(SQLTB, I - 1, "a_adi")))
        Next

        ' Setting the index raises SelectedIndexChanged, which fills aa before Button1 can read
        ' aa.Idd.
        ComboBox1.SelectedIndex = 0

        Lisan_Yukle(B_PRJ, Me)
    End Sub

    ''' <summary>
    ''' Pairs a branch id with its display name; ToString returns the name so the combo box shows
    ''' it.
    ''' </summary>
    Public Class CBLBidad
        Private id As String
        Private ad As String
        Public Sub New(ByVal idd As String, ByVal Add As String)
            id = idd
            ad = Add
        End Sub
        Public ReadOnly Property Idd() As String
            Get
                Return id
            End Get
        End Property
        Public ReadOnly Property Add() As String
            Get
                Return Me.ad
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return Me.ad
        End Function
    End Class

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        aa = ComboBox1.Items(ComboBox1.SelectedIndex)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Sube_id As Integer = 0
        Dim vt1, vt2 As String
        Dim sSQL As String = ""
        Dim I As Integer = 0

        Dim SQLTB As New DataTable
        Dim SQLTB1 As New DataTable

        SQLTB1.Columns.Add("a_firma", GetType(String))
        SQLTB1.Columns.Add("a_kullanici", GetType(String))
        SQLTB1.Columns.Add("a_tar1", GetType(DateTime))
        SQLTB1.Columns.Add("a_tar2", GetType(DateTime))

        ' The header row takes the dates as TarihUk() (yyyy-MM-dd), which the DateTime columns
        ' convert in any culture, as the query does.
        SQLTB1.Rows.Add(KUL.FIRAD, KUL.ADI, TbTarih1.TarihUk(), TbTarih2.TarihUk())

        vt1 = TbTarih1.TarihUk()
        vt2 = TbTarih2.TarihUk()

        Sube_id = Val(aa.Idd)


        sSQL = "SELECT SIL.a_id, SIL.a_sirax, SIL.a_adno, SIL.a_cid, SIL.a_mid, SIL.a_sira, SIL.a_sid, SIL.a_mik, SIL.a_brf, SIL.a_tut, SIL.a_not, SIL.a_tarih, SIL.a_saat, "
        sSQL = sSQL & "  SIL.a_userid, SIL.a_sebepid, STK.a_adi AS STOK, STK.a_kod, USR.a_adi AS kullanici, SEBEP.a_adi AS NEDENACK,Sube.a_adi as a_subeadi ,"
        ' Any a_adsyaz value other than 0 or 1 yields a null a_durum.
        sSQL = sSQL & "  CASE SIL.a_adsyaz WHEN 0 THEN 'YAZDIRILMADI' WHEN 1 THEN 'YAZDIRILDI' END AS a_durum"
        ' LEFT OUTER JOINs keep every matched row even when its reason, user, stock or branch is
        ' missing; those columns come back null.
        sSQL = sSQL & " FROM " & KUL.tfrm & "men_silinen AS SIL LEFT OUTER JOIN"
        sSQL = sSQL & " " & KUL.tfrm & "men_iptal_neden AS SEBEP ON SIL.a_sebepid = SEBEP.a_id LEFT OUTER JOIN"
        sSQL = sSQL & " tbl_user AS USR ON SIL.a_userid = USR.a_id LEFT OUTER JOIN"
        sSQL = sSQL & " " & KUL.tfrm & "stok AS STK ON SIL.a_sid = STK.a_id LEFT OUTER JOIN"
        sSQL = sSQL & " " & KUL.tfrm & "sube AS Sube ON SIL.a_subeid = Sube.a_id"
        ' BETWEEN includes both end dates, so equal dates select a single day.
        sSQL = sSQL & " WHERE (SIL.a_tarih BETWEEN '" & vt1 & "' AND '" & vt2 & "')"

        If Sube_id <> 0 Then sSQL = sSQL & " AND (SIL.a_subeid = " & Sube_id & ")"

        SQLTB = SQL_TABLO(sSQL, "IPTAL", True, True, True)

        Dim f As New FR_Goster
        f.R_TUR = "DATA1"
        f.R_DOSYA = "res_silinen.frx"
        f.R_VERI = SQLTB
        f.R_VERI1 = SQLTB1
        f.R_SQL = ""
        f.AutoSize = True
        f.MdiParent = F_Ana
        f.Show()
        FARE(Me, 0)

    End Sub



End Class
