Imports eyaz.eyazdll4

''' <summary>
''' The shared part of the definition screens (Sube, Masayer, Mutfak, Masa, Tanim_Pda): a grid
''' bound to the rows of one table (Liste_Yukle / Liste_Kaydet), and a check list of the rows of
''' another table linked to the chosen row (Bag_Yukle / Bag_Kaydet).
''' </summary>
Public Module Tanim_Liste

    ''' <summary>
    ''' Fills DGV with the rows of Tablo. Alanlar holds "field|Header" per column; a field that has
    ''' a list in Secim (SQL giving a_id, a_adi) becomes a drop-down of its names: the grid edits
    ''' the name (an extra column "field adı"), the save turns it back into the a_id. The key
    ''' column stays in the data but not on the grid.
    ''' </summary>
    Public Sub Liste_Yukle(DGV As DataGridView, Tablo As String, Anahtar As String, Alanlar() As String, Optional Secim As Dictionary(Of String, String) = Nothing)
        Dim FNT As New Font("Arial", 10, FontStyle.Bold)
        Dim Adlar As New List(Of String)(Alanlar.Select(Function(A) A.Split("|"c)(0)))
        If Not Adlar.Contains(Anahtar) Then Adlar.Insert(0, Anahtar)
        Dim DT As DataTable = SQL_TABLO("SELECT " & String.Join(", ", Adlar) & " FROM " & Tablo & " ORDER BY " & Anahtar, "T", False, False, False)
        DGV.DataSource = Nothing
        DGV.Columns.Clear()
        DGV.AutoGenerateColumns = False
        For Each A In Alanlar
            Dim P() As String = A.Split("|"c)
            If Secim IsNot Nothing AndAlso Secim.ContainsKey(P(0)) Then
                Dim L As DataTable = SQL_TABLO(Secim(P(0)), "S", False, False, False)
                Dim K As New DataGridViewComboBoxColumn With {.Name = P(0), .DataPropertyName = P(0) & " adı", .HeaderText = P(1), .Width = 160, .Tag = L}
                K.DefaultCellStyle.Font = FNT
                K.Items.Add("")
                DT.Columns.Add(K.DataPropertyName)
                For Each R As DataRow In L.Rows
                    K.Items.Add(R("a_adi").ToString)
                Next
                For Each R As DataRow In DT.Rows
                    Dim S() As DataRow = L.Select("a_id = " & Val(R(P(0)).ToString))
                    R(K.DataPropertyName) = If(S.Length > 0, S(0)("a_adi").ToString, "")
                Next
                DGV.Columns.Add(K)
            Else
                With New IZGARA2
                    .Kolon_Ekle(DGV, "T", DGV.Columns.Count, P(1), P(0), 150, 0, "", "", 0, False, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, FNT)
                End With
            End If
        Next
        DT.AcceptChanges()
        DGV.AllowUserToAddRows = False
        DGV.DataSource = DT
    End Sub

    ''' <summary>A new empty row at the end of the grid, ready to type in.</summary>
    Public Sub Satir_Ekle(DGV As DataGridView)
        Dim DT As DataTable = DGV.DataSource
        DT.Rows.Add(DT.NewRow)
        DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)
        DGV.Focus()
    End Sub

    ''' <summary>Marks the grid's current row for deletion (the save deletes it).</summary>
    Public Sub Satir_Sil(DGV As DataGridView)
        If DGV.CurrentRow Is Nothing Then Exit Sub
        Dim R As DataRowView = DGV.CurrentRow.DataBoundItem
        DGV.CurrentCell = Nothing
        R.Delete()
    End Sub

    ''' <summary>
    ''' Writes the grid's changes to Tablo: removed rows are deleted, changed rows updated, new
    ''' rows inserted (with key a_id the next number, MAX + 1, and the Ilk values for fields still
    ''' empty). A new or changed row with an empty Ad field stops the save with a warning before
    ''' anything is written. False when nothing or not everything was saved.
    ''' </summary>
    Public Function Liste_Kaydet(DGV As DataGridView, Tablo As String, Anahtar As String, Optional Ad As String = "a_adi", Optional Ilk As Dictionary(Of String, Object) = Nothing) As Boolean
        ' Leaving the current row commits a row still being typed; Mono's grid needs the row's edit
        ' ended as well, or a value just picked in a drop-down stays unsaved.
        DGV.EndEdit()
        DGV.BindingContext(DGV.DataSource).EndCurrentEdit()
        DGV.CurrentCell = Nothing
        Dim DT As DataTable = DGV.DataSource
        ' A new row left blank is no row to save.
        For Each R As DataRow In DT.Select("", "", DataViewRowState.Added)
            If R.ItemArray.All(Function(D) Trim(D.ToString) = "") Then DT.Rows.Remove(R)
        Next
        ' The names picked in the drop-downs become the a_id they stand for.
        For Each K In DGV.Columns.OfType(Of DataGridViewComboBoxColumn)
            Dim L As DataTable = K.Tag
            For Each R As DataRow In DT.Select("", "", DataViewRowState.CurrentRows)
                Dim S() As DataRow = L.Select("a_adi = '" & R(K.DataPropertyName).ToString.Replace("'", "''") & "'")
                Dim Id As Object = If(S.Length > 0, S(0)("a_id"), DBNull.Value)
                If Not Id.Equals(R(K.Name)) Then R(K.Name) = Id
            Next
        Next
        For Each R As DataRow In DT.Rows
            If R.RowState <> DataRowState.Deleted AndAlso R.RowState <> DataRowState.Unchanged AndAlso Trim(R(Ad).ToString) = "" Then
                MKUTU("Adı boş olan satır kaydedilemez. Adını yazınız ya da satırı siliniz.", "T", "Uyarı")
                Return False
            End If
        Next
        Dim Tamam As Boolean = True
        For Each R As DataRow In DT.Rows
            Dim P As New Dictionary(Of String, Object)
            Dim Adlar As New List(Of String)
            If R.RowState = DataRowState.Deleted OrElse R.RowState = DataRowState.Modified Then P("@k_") = R(Anahtar, DataRowVersion.Original)
            If R.RowState = DataRowState.Modified OrElse R.RowState = DataRowState.Added Then
                For Each C As DataColumn In DT.Columns
                    If C.ColumnName = "a_id" OrElse C.ColumnName.Contains(" ") Then Continue For
                    If Ilk IsNot Nothing AndAlso Ilk.ContainsKey(C.ColumnName) AndAlso IsDBNull(R(C)) AndAlso R.RowState = DataRowState.Added Then R(C) = Ilk(C.ColumnName)
                    P("@v" & Adlar.Count & "_") = R(C)
                    Adlar.Add(C.ColumnName)
                Next
            End If
            Select Case R.RowState
                Case DataRowState.Deleted
                    Tamam = SQL_KOS("DELETE FROM " & Tablo & " WHERE " & Anahtar & " = @k_", P) And Tamam
                Case DataRowState.Modified
                    Tamam = SQL_KOS("UPDATE " & Tablo & " SET " & String.Join(", ", Adlar.Select(Function(A, I) A & " = @v" & I & "_")) & " WHERE " & Anahtar & " = @k_", P) And Tamam
                Case DataRowState.Added
                    If Ilk IsNot Nothing Then
                        For Each K In Ilk
                            If Not DT.Columns.Contains(K.Key) Then P("@v" & Adlar.Count & "_") = K.Value : Adlar.Add(K.Key)
                        Next
                    End If
                    Dim Degerler As String = String.Join(", ", Adlar.Select(Function(A, I) "@v" & I & "_"))
                    If DT.Columns.Contains("a_id") Then
                        Adlar.Insert(0, "a_id")
                        Degerler = "(SELECT ISNULL(MAX(a_id), 0) + 1 FROM " & Tablo & "), " & Degerler
                    End If
                    Tamam = SQL_KOS("INSERT INTO " & Tablo & " (" & String.Join(", ", Adlar) & ") VALUES (" & Degerler & ")", P) And Tamam
            End Select
        Next
        If Not Tamam Then MKUTU("Kayıt tamamlanamadı: " & X_SQL_HATASI.Hata_Metni, "T", "Uyarı")
        Return Tamam
    End Function

    ''' <summary>
    ''' Check list of the rows of Kaynak (SQL giving a_id, a_kod, a_adi): Sec is ticked where the
    ''' link table Bag has a row Sol = Id, Sag = the row's a_id. Ek, when given, is one more check
    ''' column of Bag shown beside the name. The grid keeps Id in its Tag for Bag_Kaydet.
    ''' </summary>
    Public Sub Bag_Yukle(DGV As DataGridView, Kaynak As String, Bag As String, Sol As String, Sag As String, Id As Long, Optional Ek As String = "", Optional EkBaslik As String = "")
        Dim FNT As New Font("Arial", 10, FontStyle.Bold)
        Dim IZG As New IZGARA2
        DGV.DataSource = Nothing
        DGV.Columns.Clear()
        IZG.Kolon_Ekle(DGV, "CH", 0, "Seç", "Sec", 50, 0, "", "", 0, False, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, FNT)
        IZG.Kolon_Ekle(DGV, "T", 1, "Kodu", "a_kod", 100, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FNT)
        IZG.Kolon_Ekle(DGV, "T", 2, "Adı", "a_adi", 250, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FNT)
        If Ek <> "" Then IZG.Kolon_Ekle(DGV, "CH", 3, EkBaslik, Ek, 80, 0, "", "", 0, False, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, FNT)
        Dim P As New Dictionary(Of String, Object) From {{"@id", CInt(Id)}}
        DGV.Tag = Id
        Dim DT As DataTable = SQL_TABLO("SELECT K.a_id, K.a_kod, K.a_adi, CASE WHEN B." & Sol & " IS NULL THEN 0 ELSE 1 END AS Sec0" &
            If(Ek <> "", ", ISNULL(B." & Ek & ", 0) AS Ek0", "") &
            " FROM (" & Kaynak & ") AS K LEFT OUTER JOIN " & Bag & " AS B ON B." & Sag & " = K.a_id AND B." & Sol & " = @id ORDER BY K.a_adi", P)
        ' The ticks are True / False, as the check cells write them.
        DT.Columns.Add("Sec", GetType(Boolean))
        If Ek <> "" Then DT.Columns.Add(Ek, GetType(Boolean))
        For Each R As DataRow In DT.Rows
            R("Sec") = Val(R("Sec0").ToString) <> 0
            If Ek <> "" Then R(Ek) = Val(R("Ek0").ToString) <> 0
        Next
        DT.AcceptChanges()
        DGV.DataSource = DT
        DGV.AllowUserToAddRows = False
        RemoveHandler DGV.CurrentCellDirtyStateChanged, AddressOf Tik_Yaz
        AddHandler DGV.CurrentCellDirtyStateChanged, AddressOf Tik_Yaz
    End Sub

    ''' <summary>A tick goes into the row at once, not only when the cell is left.</summary>
    Private Sub Tik_Yaz(sender As Object, e As EventArgs)
        Dim DGV As DataGridView = sender
        If DGV.IsCurrentCellDirty Then DGV.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>Writes the ticked rows of a Bag_Yukle grid as the links of its Id (nothing when unchanged or Id is 0: a row not saved yet).</summary>
    Public Function Bag_Kaydet(DGV As DataGridView, Bag As String, Sol As String, Sag As String, Optional Ek As String = "") As Boolean
        DGV.EndEdit()
        DGV.CurrentCell = Nothing
        Dim DT As DataTable = DGV.DataSource
        If DT Is Nothing OrElse Val(DGV.Tag) = 0 Then Return True
        ' Changed: a tick that differs from the one loaded (Sec0, Ek0).
        If Not DT.Select().Any(Function(R) R("Sec") <> (Val(R("Sec0").ToString) <> 0) OrElse (Ek <> "" AndAlso R(Ek) <> (Val(R("Ek0").ToString) <> 0))) Then Return True
        Dim Id As Integer = CInt(DGV.Tag)
        Dim Tamam As Boolean = SQL_KOS("DELETE FROM " & Bag & " WHERE " & Sol & " = @id", New Dictionary(Of String, Object) From {{"@id", Id}})
        For Each R As DataRow In DT.Rows
            If Not R("Sec") Then Continue For
            Dim P As New Dictionary(Of String, Object) From {{"@id", Id}, {"@s", R("a_id")}}
            If Ek <> "" Then P("@e") = If(R(Ek), 1, 0)
            Tamam = SQL_KOS("INSERT INTO " & Bag & " (" & Sol & ", " & Sag & If(Ek <> "", ", " & Ek, "") & ") VALUES (@id, @s" & If(Ek <> "", ", @e", "") & ")", P) And Tamam
        Next
        For Each R As DataRow In DT.Rows
            R("Sec0") = If(R("Sec"), 1, 0)
            If Ek <> "" Then R("Ek0") = If(R(Ek), 1, 0)
        Next
        Return Tamam
    End Function

End Module
