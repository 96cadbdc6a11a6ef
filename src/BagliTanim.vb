Imports eyaz.eyazdll4

''' <summary>
''' Shared part of the definition screens PANEL, Menu, Menu2, Smenu, urundetay, Iptal_Neden and
''' FIS_DIZ, whose tables hang together (a panel and its buttons, a menu and its parts). Each
''' grid shows every row of one table; rows are added with Ekle, changed in place and removed
''' with Sil. A grid tied under another (Bagla) shows the rows of the row chosen above, and new
''' rows there get its key. Kaydet writes every table of the screen back in one transaction (its
''' rows are deleted and the grids' rows inserted), so a failing row leaves the saved rows as
''' they were.
''' </summary>
Public Class BagliTanim
    Private Class Kayit
        Public Tablo As String
        Public Veri As DataTable
        Public Izgara As DataGridView
        Public Zorunlu As String
    End Class
    Private Class Bag
        Public Ust As DataGridView
        Public Alt As DataGridView
        ' "alan" (same name above and below) or "ustalan=altalan"
        Public Alanlar As String()
    End Class
    Private ReadOnly Kayitlar As New List(Of Kayit)
    Private ReadOnly Baglar As New List(Of Bag)
    Private Son As DataGridView

    ''' <summary>
    ''' Shows table tablo (KUL.tfrm is put in front) sorted by sira in dgv. zorunlu: the columns a
    ''' saved row must fill (its name, others after commas); sayac: the key column, numbered MAX + 1
    ''' for a new row.
    ''' </summary>
    Public Function Yukle(dgv As DataGridView, tablo As String, sira As String, zorunlu As String, Optional sayac As String = "") As DataTable
        Dim dt As DataTable = SQL_TABLO("SELECT * FROM " & KUL.tfrm & tablo & " ORDER BY " & sira, "T", False, False, False)
        If sayac <> "" Then AddHandler dt.TableNewRow, Sub(s, e) e.Row(sayac) = Val(dt.Compute("MAX(" & sayac & ")", "").ToString) + 1
        AddHandler dt.ColumnChanging, AddressOf Anahtar_Degisiyor
        dgv.AutoGenerateColumns = False
        ' Rows come with Ekle and go with Sil (Mono's grid mixes up rows typed on its new-row line).
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.DataSource = New DataView(dt)
        AddHandler dgv.Enter, Sub() Son = dgv
        ' A value missing from a list column (a deleted product) shows empty instead of an error box.
        AddHandler dgv.DataError, Sub(s, e) e.ThrowException = False
        Kayitlar.Add(New Kayit With {.Tablo = tablo, .Veri = dt, .Izgara = dgv, .Zorunlu = zorunlu})
        Return dt
    End Function

    ''' <summary>A column of field alan; with liste (a query of a_id and a_adi) a drop-down list of its names.</summary>
    Public Sub Kolon(dgv As DataGridView, baslik As String, alan As String, genislik As Integer, Optional liste As String = "")
        If liste = "" Then
            Dim iz2 As New IZGARA2
            iz2.Kolon_Ekle(dgv, "T", dgv.Columns.Count + 1, baslik, alan, genislik, 0, "", "", 0, False, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, dgv.Font)
            Exit Sub
        End If
        Dim T As DataTable = SQL_TABLO(liste, "T", False, False, False)
        Dim k As New DataGridViewComboBoxColumn
        k.DataSource = T
        k.ValueMember = "a_id"
        k.DisplayMember = "a_adi"
        k.Name = alan
        k.DataPropertyName = alan
        k.HeaderText = baslik
        k.Width = genislik
        k.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        dgv.Columns.Add(k)
        ' Mono's list cell shows the stored a_id and can't turn the chosen name back into its a_id:
        ' the name is shown here, and a choice is written to the row as it is made.
        AddHandler dgv.CellFormatting, Sub(s, e)
                                           If e.ColumnIndex <> k.Index OrElse IsDBNull(e.Value) OrElse e.Value Is Nothing Then Exit Sub
                                           Dim r As DataRow() = T.Select("a_id = " & Val(e.Value))
                                           If r.Length > 0 Then e.Value = r(0)("a_adi") : e.FormattingApplied = True
                                       End Sub
        AddHandler dgv.EditingControlShowing, Sub(s, e)
                                                  Dim c As ComboBox = TryCast(e.Control, ComboBox)
                                                  If c Is Nothing Then Exit Sub
                                                  ' Mono's list opens on the entry chosen last: it shows the cell's own, none on a new row
                                                  ' (there a first -1 only moves it to the first entry).
                                                  Dim v As Object = CType(s, DataGridView).CurrentCell.Value
                                                  If IsDBNull(v) OrElse v Is Nothing Then c.SelectedIndex = -1 : c.SelectedIndex = -1 Else c.SelectedValue = v
                                                  RemoveHandler c.SelectionChangeCommitted, AddressOf Listeden_Secildi
                                                  AddHandler c.SelectionChangeCommitted, AddressOf Listeden_Secildi
                                              End Sub
    End Sub

    Private Sub Listeden_Secildi(sender As Object, e As EventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridViewComboBoxEditingControl).EditingControlDataGridView
        CType(dgv.CurrentRow.DataBoundItem, DataRowView)(dgv.CurrentCell.OwningColumn.DataPropertyName) = CType(sender, ComboBox).SelectedValue
        dgv.CancelEdit()
    End Sub

    ''' <summary>Ties grid alt to the chosen row of grid ust through the key fields alanlar.</summary>
    Public Sub Bagla(ust As DataGridView, alt As DataGridView, ParamArray alanlar() As String)
        Dim b As New Bag With {.Ust = ust, .Alt = alt, .Alanlar = alanlar}
        Baglar.Add(b)
        AddHandler ust.CurrentCellChanged, Sub() Suz(b)
        AddHandler alt.Enter, Sub() Suz(b)
        Suz(b)
    End Sub

    Private Sub Suz(b As Bag)
        Dim r As DataRowView = Nothing
        If b.Ust.CurrentRow IsNot Nothing Then r = TryCast(b.Ust.CurrentRow.DataBoundItem, DataRowView)
        Dim v As DataView = b.Alt.DataSource
        For Each a In b.Alanlar
            v.Table.Columns(a.Split("="c).Last).DefaultValue = If(r Is Nothing, DBNull.Value, r(a.Split("="c)(0)))
        Next
        Dim f As String = If(r Is Nothing, "1 = 0", Suzgec(b, r.Row))
        If v.RowFilter <> f Then
            b.Alt.EndEdit()
            v.RowFilter = f
        End If
    End Sub

    ' Filter of the rows below ust row r (its current key values).
    Private Function Suzgec(b As Bag, r As DataRow) As String
        Dim f As String = ""
        For Each a In b.Alanlar
            Dim d As Object = r(a.Split("="c)(0))
            f &= If(f = "", "", " AND ") & a.Split("="c).Last & If(IsDBNull(d), " IS NULL", " = '" & Replace(CStr(d), "'", "''") & "'")
        Next
        Return f
    End Function

    ' A changed key (a renamed group, another product) is carried to the rows below it.
    Private Sub Anahtar_Degisiyor(sender As Object, e As DataColumnChangeEventArgs)
        For Each b In Baglar
            If CType(b.Ust.DataSource, DataView).Table IsNot e.Row.Table OrElse e.Row.RowState = DataRowState.Detached Then Continue For
            For Each a In b.Alanlar
                If a.Split("="c)(0) <> e.Column.ColumnName Then Continue For
                For Each alt As DataRow In CType(b.Alt.DataSource, DataView).Table.Select(Suzgec(b, e.Row))
                    alt(a.Split("="c).Last) = e.ProposedValue
                Next
            Next
        Next
    End Sub

    ''' <summary>Adds an empty row to the last used grid (under the row chosen above) and puts the cursor on it.</summary>
    Public Sub Ekle()
        If Son Is Nothing Then Son = Kayitlar(0).Izgara
        Dim r As DataRow = CType(Son.DataSource, DataView).Table.NewRow()
        r.Table.Rows.Add(r)
        For Each g As DataGridViewRow In Son.Rows
            If CType(g.DataBoundItem, DataRowView).Row Is r Then Son.CurrentCell = g.Cells(0)
        Next
        Son.Focus()
    End Sub

    ''' <summary>Deletes the chosen row of the last used grid, with the rows under it.</summary>
    Public Sub Sil()
        If Son Is Nothing OrElse Son.CurrentRow Is Nothing Then Exit Sub
        Satir_Sil(Son, CType(Son.CurrentRow.DataBoundItem, DataRowView).Row)
    End Sub

    Private Sub Satir_Sil(dgv As DataGridView, r As DataRow)
        For Each b In Baglar
            If b.Ust IsNot dgv Then Continue For
            For Each alt As DataRow In CType(b.Alt.DataSource, DataView).Table.Select(Suzgec(b, r))
                Satir_Sil(b.Alt, alt)
            Next
        Next
        r.Delete()
    End Sub

    ''' <summary>Writes every grid back to its table; False (with a message) when a row has no name or the database refuses.</summary>
    Public Function Kaydet() As Boolean
        For Each k In Kayitlar
            k.Izgara.EndEdit()
            k.Izgara.BindingContext(k.Izgara.DataSource).EndCurrentEdit()
        Next
        Dim sql As String = ""
        Dim prm As New Dictionary(Of String, Object)
        For Each k In Kayitlar
            sql &= "DELETE FROM " & KUL.tfrm & k.Tablo & vbCrLf
            For Each r As DataRow In k.Veri.Select()
                For Each z In k.Zorunlu.Split(","c)
                    If Trim(r(Trim(z)).ToString) = "" Then
                        MKUTU(k.Izgara.Columns(Trim(z)).HeaderText & " boş olan satır kaydedilemez.", "T", "Uyarı")
                        Return False
                    End If
                Next
                Dim alanlar As String = "", degerler As String = ""
                For Each c As DataColumn In k.Veri.Columns
                    Dim p As String = "@r" & prm.Count & "x"
                    alanlar &= If(alanlar = "", "", ", ") & c.ColumnName
                    degerler &= If(degerler = "", "", ", ") & p
                    prm(p) = r(c)
                Next
                sql &= "INSERT INTO " & KUL.tfrm & k.Tablo & " (" & alanlar & ") VALUES (" & degerler & ")" & vbCrLf
            Next
        Next
        If Not SQL_KOS(sql, prm) Then
            MKUTU("Kaydedilemedi." & vbCrLf & X_SQL_HATASI.Hata_Metni, "T", "Uyarı")
            Return False
        End If
        For Each k In Kayitlar
            k.Veri.AcceptChanges()
        Next
        MKUTU("Kaydedildi.", "T", "Bilgi")
        Return True
    End Function
End Class
