' Stand-in for the maker's controls (eyaz): date, time and number boxes, the grids XGrid and TGrid, the on-screen keyboard and the multi-select list.
Imports System.Globalization
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace eyaz

    ''' <summary>
    ''' Date box: TextBox1 holds the date as dd.MM.yyyy (today at first; a date typed another way is
    ''' rewritten so on leaving), TarihUk gives it as yyyy-MM-dd for SQL ("" when it is no date).
    ''' Enter moves the focus to ENT_GIT.
    ''' </summary>
    Public Class TbTarih
        Inherits UserControl

        Public WithEvents TextBox1 As New TextBox

        Public Sub New()
            TextBox1.Dock = DockStyle.Fill
            TextBox1.Text = Date.Today.ToString("dd.MM.yyyy")
            Controls.Add(TextBox1)
            Height = TextBox1.Height
        End Sub

        Public Property ENT_GIT As Control

        Public ReadOnly Property TarihUk As String
            Get
                Dim t As Date
                Return If(TarihCoz(TextBox1.Text, t), t.ToString("yyyy-MM-dd"), "")
            End Get
        End Property

        Private Shared Function TarihCoz(metin As String, ByRef tarih As Date) As Boolean
            Return Date.TryParseExact(metin.Trim, {"d.M.yyyy", "d.M.yy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, tarih) OrElse
                   Date.TryParse(metin, tarih)
        End Function

        Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
            If e.KeyCode = Keys.Enter AndAlso ENT_GIT IsNot Nothing Then
                e.SuppressKeyPress = True
                ENT_GIT.Focus()
            End If
        End Sub

        Private Sub TextBox1_Leave(sender As Object, e As EventArgs) Handles TextBox1.Leave
            Dim t As Date
            If TarihCoz(TextBox1.Text, t) Then TextBox1.Text = t.ToString("dd.MM.yyyy")
        End Sub
    End Class

    ''' <summary>Second date box of the report forms: the same as TbTarih.</summary>
    Public Class Tbtextbox
        Inherits TbTarih
    End Class

    ''' <summary>Time box: TextBox1 holds the time as HH:mm:ss (a time typed another way is rewritten so on leaving).</summary>
    Public Class TBSaat
        Inherits UserControl

        Public WithEvents TextBox1 As New TextBox

        Public Sub New()
            TextBox1.Dock = DockStyle.Fill
            Controls.Add(TextBox1)
            Height = TextBox1.Height
        End Sub

        Private Sub TextBox1_Leave(sender As Object, e As EventArgs) Handles TextBox1.Leave
            Dim t As TimeSpan
            If TimeSpan.TryParse(TextBox1.Text.Trim, t) AndAlso t.Days = 0 Then TextBox1.Text = t.ToString("hh\:mm\:ss")
        End Sub
    End Class

    ''' <summary>
    ''' Number box: D_Deger / L_Deger read TextBox1 ("12,5", "1.234,56" and "1,234.56" are all
    ''' understood); the box's mouse, text and focus events are raised as xEYAZ_*.
    ''' </summary>
    Public Class Tsayi
        Inherits UserControl

        Public WithEvents TextBox1 As New TextBox

        Public Event xEYAZ_MouseDown(sender As Object, e As MouseEventArgs)
        Public Event xEYAZ_MouseUp(sender As Object, e As MouseEventArgs)
        Public Event xEYAZ_TextChanged(sender As Object, e As EventArgs)
        Public Event xEYAZ_LostFocus(sender As Object, e As EventArgs)

        Public Sub New()
            TextBox1.Dock = DockStyle.Fill
            TextBox1.TextAlign = HorizontalAlignment.Right
            Controls.Add(TextBox1)
            Height = TextBox1.Height
        End Sub

        Public ReadOnly Property D_Deger As Double
            Get
                Dim s = TextBox1.Text.Trim.Replace(" ", "")
                If s.LastIndexOf(","c) > s.LastIndexOf("."c) Then
                    s = s.Replace(".", "").Replace(",", ".")
                Else
                    s = s.Replace(",", "")
                End If
                Return Val(s)
            End Get
        End Property

        Public ReadOnly Property L_Deger As Long
            Get
                Return CLng(D_Deger)
            End Get
        End Property

        Private Sub TextBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBox1.MouseDown
            RaiseEvent xEYAZ_MouseDown(Me, e)
        End Sub

        Private Sub TextBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles TextBox1.MouseUp
            RaiseEvent xEYAZ_MouseUp(Me, e)
        End Sub

        Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
            RaiseEvent xEYAZ_TextChanged(Me, e)
        End Sub

        Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
            RaiseEvent xEYAZ_LostFocus(Me, e)
        End Sub
    End Class

    ''' <summary>Number box whose focus and key events are raised as xEYAZ_* (a handler may set e.Handled).</summary>
    Public Class TNsayi
        Inherits UserControl

        Public WithEvents TextBox1 As New TextBox

        Public Event xEYAZ_GotFocus(sender As Object, e As EventArgs)
        Public Event xEYAZ_KeyPress(sender As Object, e As KeyPressEventArgs)
        Public Event xEYAZ_LostFocus(sender As Object, e As EventArgs)

        Public Sub New()
            TextBox1.Dock = DockStyle.Fill
            TextBox1.TextAlign = HorizontalAlignment.Right
            Controls.Add(TextBox1)
            Height = TextBox1.Height
        End Sub

        Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
            RaiseEvent xEYAZ_GotFocus(Me, e)
        End Sub

        Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
            RaiseEvent xEYAZ_KeyPress(Me, e)
        End Sub

        Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
            RaiseEvent xEYAZ_LostFocus(Me, e)
        End Sub
    End Class

    ''' <summary>
    ''' The maker's grid: a GridControl with its GridView (GridView1). Row handles are indexes in
    ''' the data source; the DataGridView-style members (Rows, CurrentCell, Item) reach the grid
    ''' as shown. The view's events are raised as XGrid_*.
    ''' </summary>
    Public Class XGrid
        Inherits UserControl

        Public Event XGrid_But_Click(sender As Object, e As ButtonPressedEventArgs)
        Public Event XGrid_CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        Public Event XGrid_Text_KeyPress(sender As Object, e As KeyPressEventArgs)
        Public Event XGrid_DoubleClick(sender As Object, e As EventArgs)
        Public Event XGrid_RowCellStyle(sender As Object, e As RowCellStyleEventArgs)
        Public Event XGrid_X_MasterRowExpanded(sender As Object, e As CustomMasterRowEventArgs)
        Public Event XGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs)

        Private _levelView As GridView

        Public Sub New()
            GridControl1 = New GridControl With {.Dock = DockStyle.Fill}
            GridView1 = New GridView
            GridControl1.MainView = GridView1
            Controls.Add(GridControl1)
            AddHandler GridView1.CellValueChanged, Sub(s, e) RaiseEvent XGrid_CellValueChanged(s, e)
            AddHandler GridView1.RowCellStyle, Sub(s, e) RaiseEvent XGrid_RowCellStyle(s, e)
            AddHandler GridView1.RowCellClick, Sub(s, e) RaiseEvent XGrid_RowCellClick(s, e)
            AddHandler GridView1.MasterRowExpanded, Sub(s, e) RaiseEvent XGrid_X_MasterRowExpanded(s, e)
            AddHandler GridView1.ButtonPressed, Sub(s, e) RaiseEvent XGrid_But_Click(Me, e)
            AddHandler GridControl1.Tablo.DoubleClick, Sub(s, e) RaiseEvent XGrid_DoubleClick(Me, e)
            AddHandler GridControl1.Tablo.EditingControlShowing, AddressOf EditorAcildi
        End Sub

        Public ReadOnly Property GridControl1 As GridControl
        Public ReadOnly Property GridView1 As GridView

        ''' <summary>The detail view shown under the grid (from GridView1.GetDetailView); Nothing hides it.</summary>
        Public Property LevelView As GridView
            Get
                Return _levelView
            End Get
            Set(value As GridView)
                _levelView = value
                GridControl1.DetayGoster(value)
            End Set
        End Property

        ''' <summary>The rows (DataTable or list); a new source closes the detail view until a row is expanded again.</summary>
        Public Property DataSource As Object
            Get
                Return GridControl1.DataSource
            End Get
            Set(value As Object)
                LevelView = Nothing
                GridControl1.DataSource = value
            End Set
        End Property

        ''' <summary>Number of data rows (the designer's 0 is ignored: the count follows the data).</summary>
        Public Property RowCount As Integer
            Get
                Return GridView1.RowCount
            End Get
            Set(value As Integer)
            End Set
        End Property

        Public Property X_RowCount As Integer
            Get
                Return GridView1.RowCount
            End Get
            Set(value As Integer)
            End Set
        End Property

        ''' <summary>The focused row (a negative value, as the designer writes, changes nothing).</summary>
        Public Property X_Secili_Satir As Integer
            Get
                Return GridView1.FocusedRowHandle
            End Get
            Set(value As Integer)
                If value >= 0 Then GridView1.FocusedRowHandle = value
            End Set
        End Property

        ''' <summary>Field name of the focused column.</summary>
        Public Property X_Secili_Sutun As String
            Get
                Return If(GridView1.FocusedColumn Is Nothing, "", GridView1.FocusedColumn.FieldName)
            End Get
            Set(value As String)
                If value <> "" Then GridView1.FocusedColumn = GridView1.Columns(value)
            End Set
        End Property

        Public ReadOnly Property Rows As DataGridViewRowCollection
            Get
                Return GridControl1.Tablo.Rows
            End Get
        End Property

        Public ReadOnly Property CurrentCell As DataGridViewCell
            Get
                Return GridControl1.Tablo.CurrentCell
            End Get
        End Property

        Public ReadOnly Property Item(columnName As String, rowIndex As Integer) As DataGridViewCell
            Get
                Return GridControl1.Tablo(columnName, rowIndex)
            End Get
        End Property

        ''' <summary>
        ''' Adds a column of field alan. tip: "T" text, "HM" number, "CH" check box, "BT" text with a
        ''' "..." button, "SBTN_*" a button whose caption (passed as format) XGrid_But_Click reports.
        ''' </summary>
        Public Sub X_Kolon_Ekle(tip As String, sira As Integer, baslik As String, alan As String, genislik As Integer, maxUzunluk As Integer,
                                varsayilan As String, format As String, hizalama As Integer, saltOkunur As Boolean, gorunur As Boolean,
                                arkaRenk As Color, yaziRenk As Color, siralama As DataGridViewColumnSortMode, yazi As Font)
            GridView1.Columns.Add(KolonYap(tip, baslik, alan, genislik, maxUzunluk, format, hizalama, saltOkunur, gorunur, arkaRenk, yaziRenk, siralama, yazi))
        End Sub

        ''' <summary>Adds a column (as X_Kolon_Ekle) to the detail view LevelView.</summary>
        Public Sub X_LevelKolon_Ekle(tip As String, sira As Integer, baslik As String, alan As String, genislik As Integer, maxUzunluk As Integer,
                                     varsayilan As String, format As String, hizalama As Integer, saltOkunur As Boolean, gorunur As Boolean,
                                     arkaRenk As Color, yaziRenk As Color, siralama As DataGridViewColumnSortMode, yazi As Font)
            If _levelView Is Nothing Then Return
            _levelView.Columns.Add(KolonYap(tip, baslik, alan, genislik, maxUzunluk, format, hizalama, saltOkunur, gorunur, arkaRenk, yaziRenk, siralama, yazi))
        End Sub

        ''' <summary>Columns take effect as they are added, and no layout is saved for this grid: nothing is left to load.</summary>
        Public Sub X_Tasarim_Yukle()
        End Sub

        Private Shared Function KolonYap(tip As String, baslik As String, alan As String, genislik As Integer, maxUzunluk As Integer,
                                         format As String, hizalama As Integer, saltOkunur As Boolean, gorunur As Boolean,
                                         arkaRenk As Color, yaziRenk As Color, siralama As DataGridViewColumnSortMode, yazi As Font) As GridColumn
            Dim c As New GridColumn With {.FieldName = alan, .Name = alan, .Caption = baslik, .Width = genislik, .Visible = gorunur}
            c.SaltOkunur = saltOkunur
            Dim k As DataGridViewColumn
            If tip = "CH" Then
                k = New DataGridViewCheckBoxColumn With {.CellTemplate = New OnayHucresi}
            ElseIf tip.StartsWith("SBTN_") Then
                k = New DataGridViewButtonColumn With {.Text = baslik, .UseColumnTextForButtonValue = True, .FlatStyle = FlatStyle.Flat}
                c.Dugme = New EditorButton(ButtonPredefines.Glyph) With {.Caption = format}
                format = ""
            Else
                k = New DataGridViewTextBoxColumn With {.MaxInputLength = If(maxUzunluk > 0, maxUzunluk, 32767)}
                If tip = "BT" Then c.Dugme = New EditorButton(ButtonPredefines.Glyph)
            End If
            k.SortMode = siralama
            k.DefaultCellStyle.Format = format
            If hizalama <> 0 Then k.DefaultCellStyle.Alignment = CType(hizalama, DataGridViewContentAlignment)
            k.DefaultCellStyle.BackColor = arkaRenk
            k.DefaultCellStyle.ForeColor = yaziRenk
            k.DefaultCellStyle.Font = yazi
            c.Sablon = k
            Return c
        End Function

        ''' <summary>The cell as text: "" for a missing row, a missing field or DBNull.</summary>
        Public Function X_NULA(satir As Integer, alan As String) As String
            Dim v = GridView1.GetRowCellValue(satir, alan)
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            Return CStr(v)
        End Function

        ''' <summary>The cell as a number: 0 for a missing row, a missing field, DBNull or no number.</summary>
        Public Function X_NULD(satir As Integer, alan As String) As Double
            Dim v = GridView1.GetRowCellValue(satir, alan)
            If v Is Nothing OrElse v Is DBNull.Value Then Return 0
            If TypeOf v Is String Then Return Val(v)
            Try
                Return Convert.ToDouble(v)
            Catch ex As InvalidCastException
                Return 0
            End Try
        End Function

        Public Function X_NULN(satir As Integer, alan As String) As Long
            Return CLng(X_NULD(satir, alan))
        End Function

        Private Sub EditorAcildi(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            RemoveHandler e.Control.KeyPress, AddressOf EditorTusu
            AddHandler e.Control.KeyPress, AddressOf EditorTusu
        End Sub

        Private Sub EditorTusu(sender As Object, e As KeyPressEventArgs)
            RaiseEvent XGrid_Text_KeyPress(sender, e)
        End Sub
    End Class

    ''' <summary>
    ''' Plain grid of unbound rows (DGV, parented to this control). eyaz_Yukle hands it the host
    ''' form, whose public EYAZ_* procedures it then calls: EYAZ_KeyPress / KeyDown / GotFocus /
    ''' LostFocus / Click (name, sender, e), EYAZ_GridTusBas (KeyDown), EYAZ_GridTus (KeyUp key),
    ''' EYAZ_GridHucreClick (cell click), EYAZ_GridKirilim (end of a cell edit), EYAZ_GridHucreYeri
    ''' (new current cell) and EYAZ_GridEnter (Enter, instead of the grid's own move).
    ''' </summary>
    Public Class TGrid
        Inherits UserControl

        Private _form As Object
        Private _ad As String = ""

        Public Sub New()
            Dim tablo As New TGridTablosu With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}
            DGV = tablo
            Controls.Add(DGV)
            AddHandler DGV.KeyPress, Sub(s, e) Cagir("EYAZ_KeyPress", _ad, s, e)
            AddHandler DGV.KeyDown, Sub(s, e)
                                        Cagir("EYAZ_KeyDown", _ad, s, e)
                                        Cagir("EYAZ_GridTusBas", e, DGV.CurrentCell)
                                    End Sub
            AddHandler DGV.KeyUp, Sub(s, e) Cagir("EYAZ_GridTus", e.KeyCode, DGV.CurrentCell)
            AddHandler DGV.GotFocus, Sub(s, e) Cagir("EYAZ_GotFocus", _ad, s, e)
            AddHandler DGV.LostFocus, Sub(s, e) Cagir("EYAZ_LostFocus", _ad, s, e)
            AddHandler DGV.Click, Sub(s, e) Cagir("EYAZ_Click", _ad, s, e)
            AddHandler DGV.CellClick, Sub(s, e)
                                          If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then Cagir("EYAZ_GridHucreClick", DGV(e.ColumnIndex, e.RowIndex))
                                      End Sub
            AddHandler DGV.CellEndEdit, Sub(s, e) Cagir("EYAZ_GridKirilim", DGV(e.ColumnIndex, e.RowIndex))
            AddHandler DGV.CurrentCellChanged, Sub(s, e)
                                                   If DGV.CurrentCell IsNot Nothing Then Cagir("EYAZ_GridHucreYeri", DGV.CurrentCell)
                                               End Sub
            AddHandler DGV.EditingControlShowing, Sub(s, e)
                                                      RemoveHandler e.Control.KeyPress, AddressOf EditorTusu
                                                      AddHandler e.Control.KeyPress, AddressOf EditorTusu
                                                  End Sub
            AddHandler tablo.EnterBasildi, Sub()
                                               If DGV.CurrentCell IsNot Nothing Then Cagir("EYAZ_GridEnter", DGV.CurrentCell)
                                           End Sub
        End Sub

        Public ReadOnly Property DGV As DataGridView

        Public Property Veri As DataTable

        Public Property eyaz_SaltOkunurmu As Boolean
            Get
                Return DGV.ReadOnly
            End Get
            Set(value As Boolean)
                DGV.ReadOnly = value
            End Set
        End Property

        ''' <summary>Binds the grid to its host form; ad is the name passed back to the EYAZ_* procedures.</summary>
        Public Sub eyaz_Yukle(form As Object, secenek1 As Boolean, secenek2 As Boolean, secenek3 As Boolean, secenek4 As Boolean, secenek5 As Boolean, ad As String)
            _form = form
            _ad = ad
        End Sub

        ''' <summary>Adds a column named alan (tip "T0" text, "R" number). saltOkunur / gorunur: read-only, visible.</summary>
        Public Sub eyaz_Kolon_Ekle2(tip As String, sira As Integer, baslik As String, alan As String, genislik As Integer, maxUzunluk As Integer,
                                    varsayilan As String, format As String, hizalama As Integer, saltOkunur As Boolean, gorunur As Boolean,
                                    secenek As Boolean, arkaRenk As Color, yaziRenk As Color)
            Dim k As New DataGridViewTextBoxColumn With {.Name = alan, .HeaderText = baslik, .ReadOnly = saltOkunur, .Visible = gorunur,
                                                         .SortMode = DataGridViewColumnSortMode.NotSortable}
            k.Width = Math.Max(genislik, k.MinimumWidth)
            If maxUzunluk > 0 Then k.MaxInputLength = maxUzunluk
            k.DefaultCellStyle.Format = format
            If hizalama <> 0 Then k.DefaultCellStyle.Alignment = CType(hizalama, DataGridViewContentAlignment)
            k.DefaultCellStyle.BackColor = arkaRenk
            k.DefaultCellStyle.ForeColor = yaziRenk
            DGV.Columns.Add(k)
        End Sub

        ''' <summary>Fills the rows from the table: each column takes the table's field of its name (DBNull as empty).</summary>
        Public Sub Yukle(tablo As DataTable)
            Veri = tablo
            DGV.Rows.Clear()
            If tablo Is Nothing Then Return
            For Each r As DataRow In tablo.Rows
                Dim i = DGV.Rows.Add()
                For Each k As DataGridViewColumn In DGV.Columns
                    If tablo.Columns.Contains(k.Name) AndAlso r(k.Name) IsNot DBNull.Value Then DGV(k.Index, i).Value = r(k.Name)
                Next
            Next
        End Sub

        Private Sub EditorTusu(sender As Object, e As KeyPressEventArgs)
            Cagir("EYAZ_KeyPress", _ad, sender, e)
        End Sub

        Private Sub Cagir(yordam As String, ParamArray args As Object())
            If _form Is Nothing OrElse _form.GetType.GetMethod(yordam) Is Nothing Then Return
            CallByName(_form, yordam, CallType.Method, args)
        End Sub

        ''' <summary>The grid, reporting Enter instead of moving to the next row.</summary>
        Private Class TGridTablosu
            Inherits DataGridView

            Public Event EnterBasildi()

            Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
                If keyData = Keys.Enter Then
                    RaiseEvent EnterBasildi()
                    Return True
                End If
                Return MyBase.ProcessDialogKey(keyData)
            End Function

            Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
                If e.KeyData = Keys.Enter Then
                    RaiseEvent EnterBasildi()
                    Return True
                End If
                Return MyBase.ProcessDataGridViewKey(e)
            End Function
        End Class
    End Class

    ''' <summary>On-screen keyboard: only placed on forms.</summary>
    Public Class eklavye
        Inherits UserControl
    End Class

    ''' <summary>Multi-select list: a CheckedListBox of a table's rows.</summary>
    Public Class CbMs
        Inherits CheckedListBox

        ''' <summary>Lists the rows of tablo (shown by metinAlani, valued by degerAlani); sec checks them all.</summary>
        Public Sub Ekle_Data(tablo As DataTable, degerAlani As String, metinAlani As String, sec As Boolean)
            Items.Clear()
            DisplayMember = metinAlani
            ValueMember = degerAlani
            For Each r As DataRowView In tablo.DefaultView
                Items.Add(r, sec)
            Next
        End Sub
    End Class

End Namespace
