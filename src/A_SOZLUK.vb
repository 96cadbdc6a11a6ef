Imports eyaz.eyazdll4

''' <summary>
''' Lisan Dosyasını Düzenle (menu A04_14): the language dictionary Lisan.txt of the program
''' folder that ANA loads at start (Lisan_FYukle("Lisan")) and Sozlukde_Bul / Lisan_Yukle
''' translate with: one "word=translation" a line. Saving rewrites the file and loads it again.
''' </summary>
Public Class A_SOZLUK
    Private ReadOnly Dosya As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Lisan.txt")
    Private ReadOnly DT As New DataTable

    Private Sub A_SOZLUK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DT.Columns.Add("a_kelime")
        DT.Columns.Add("a_karsilik")
        If IO.File.Exists(Dosya) Then
            ' Each line is split at its first "=", so a translation may itself hold "=" ("A=B=C"
            ' gives word "A", translation "B=C"); lines starting with "#", lines with no "=", and
            ' lines starting with "=" are skipped.
            For Each Satir As String In IO.File.ReadAllLines(Dosya, System.Text.Encoding.UTF8)
                Dim I As Integer = Satir.IndexOf("="c)
                If I > 0 AndAlso Not Satir.TrimStart.StartsWith("#") Then DT.Rows.Add(Satir.Substring(0, I).Trim, Satir.Substring(I + 1).Trim)
            Next
        End If
        Dim BT As New BagliTanim
        BT.Kolon(DGV1, "Kelime", "a_kelime", 400)
        BT.Kolon(DGV1, "Karşılığı", "a_karsilik", 400)
        DGV1.AllowUserToAddRows = False
        DGV1.AllowUserToDeleteRows = False
        DGV1.DataSource = DT
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The grid's new-row line is off, so the last grid row is the one just added.
        DT.Rows.Add()
        DGV1.CurrentCell = DGV1.Rows(DGV1.Rows.Count - 1).Cells(0)
        DGV1.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Delete only marks the row; the parameterless DT.Select() used when saving leaves deleted
        ' rows out.
        If DGV1.CurrentRow IsNot Nothing Then CType(DGV1.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Both ends are needed so a value still being typed reaches DT before the empty-word
        ' check.
        DGV1.EndEdit()
        BindingContext(DT).EndCurrentEdit()
        ' ISNULL catches the DBNull word of a row added by Button1 and never filled in.
        If DT.Select("ISNULL(a_kelime, '') = ''").Length > 0 Then
            MKUTU("Kelime boş olan satır kaydedilemez.", "T", "Uyarı")
            Exit Sub
        End If
        ' Only the grid's rows are written back, so lines that loading skipped are gone from the
        ' file.
        IO.File.WriteAllLines(Dosya, DT.Select().Select(Function(R) R("a_kelime").ToString & "=" & R("a_karsilik").ToString), System.Text.Encoding.UTF8)
        Lisan_FYukle("Lisan")
        MKUTU("Kaydedildi.", "T", "Bilgi")
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Close()
    End Sub
End Class
