''' <summary>
''' The menu codes the program offers, read from the main window's menu: one row for each menu
''' item whose Tag holds a code (a_name and a_menukod = the code, e.g. "A02_04"; a_menuadi = the
''' item's text; a_yetki = "E"). ANA.YETKILI_MI checks a user's rights against it and A_YETKI
''' copies it into men_yetki_resto. Every code is offered whatever the package mode (paket_mod);
''' limits per package are not known from the callers.
''' </summary>
Public Class menu_yetki
    Public tablo As New DataTable

    Public Sub New(ByVal paketMod As Double)
        tablo.Columns.Add("a_name", GetType(String))
        tablo.Columns.Add("a_menukod", GetType(String))
        tablo.Columns.Add("a_menuadi", GetType(String))
        tablo.Columns.Add("a_yetki", GetType(String))
        ' While Genel.F_Ana itself is being made, ANA's own field YET arrives here before the window
        ' exists; the table then stays empty until ANA's Load builds it again.
        If Genel.F_Ana Is Nothing OrElse Genel.F_Ana.MenuStrip1 Is Nothing Then Exit Sub
        Menuleri_Ekle(Genel.F_Ana.MenuStrip1.Items)
    End Sub

    Private Sub Menuleri_Ekle(ByVal Items As ToolStripItemCollection)
        For Each IT As ToolStripItem In Items
            If IT.Tag IsNot Nothing AndAlso Trim(IT.Tag.ToString) <> "" Then
                tablo.Rows.Add(Trim(IT.Tag.ToString), Trim(IT.Tag.ToString), Replace(IT.Text, "&", ""), "E")
            End If
            If TypeOf IT Is ToolStripDropDownItem Then
                Menuleri_Ekle(CType(IT, ToolStripDropDownItem).DropDownItems)
            End If
        Next
    End Sub
End Class
