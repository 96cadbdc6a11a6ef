' Stand-in for DevExpress.XtraGrid (+ .Views.Base, .Views.Grid, .Columns): a GridControl that shows its GridView in a Windows Forms DataGridView.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

' The maker's grid (eyaz.XGrid) builds on the grid's inner DataGridView and column templates.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("eyaz")>

Namespace DevExpress.XtraGrid

    ''' <summary>
    ''' Grid control: shows its main view in a DataGridView (Tablo) and, below it, a detail view
    ''' (Detay) when one is shown through DetayGoster.
    ''' </summary>
    Public Class GridControl
        Inherits Control

        ' The handle of the row that AddNewRow adds; here that row is the last one of the list.
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1

        Friend ReadOnly Tablo As New DataGridView
        Friend ReadOnly Detay As New DataGridView
        Private _mainView As GridView
        Private _detayView As GridView
        Private _dataSource As Object

        Public Sub New()
            Tablo.Dock = DockStyle.Fill
            Detay.Dock = DockStyle.Bottom
            Detay.Height = 150
            Detay.Visible = False
            Controls.Add(Tablo)
            Controls.Add(Detay)
        End Sub

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If _mainView IsNot Nothing Then _mainView.Coz()
                _mainView = CType(value, GridView)
                _mainView.KaynakAta(_dataSource)
                _mainView.Bagla(Tablo)
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If _mainView IsNot Nothing Then _mainView.KaynakAta(value)
            End Set
        End Property

        ''' <summary>Reads the data source again, e.g. after its list was replaced or changed.</summary>
        Public Sub RefreshDataSource()
            If _mainView IsNot Nothing Then _mainView.KaynakAta(_dataSource)
        End Sub

        ''' <summary>Shows a detail view under the main view, or hides the detail area (Nothing).</summary>
        Friend Sub DetayGoster(view As GridView)
            If _detayView IsNot Nothing Then _detayView.Coz()
            _detayView = view
            Detay.Visible = view IsNot Nothing
            If view IsNot Nothing Then view.Bagla(Detay)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class GridColumn
        Friend Gorunum As GridView
        ''' <summary>Column the DataGridView shows for this one (cloned); a text column when Nothing.</summary>
        Friend Sablon As DataGridViewColumn
        ''' <summary>Button of a button column, or of a text column with a "..." button beside it.</summary>
        Friend Dugme As EditorButton
        Friend SaltOkunur As Boolean
        Private _unboundExpression As String = ""

        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 75
        Public Property Visible As Boolean = True

        ''' <summary>Display-only value computed from other fields (on a DataTable, as an expression column).</summary>
        Public Property UnboundExpression As String
            Get
                Return _unboundExpression
            End Get
            Set(value As String)
                _unboundExpression = value
                If Gorunum IsNot Nothing Then Gorunum.RefreshData()
            End Set
        End Property
    End Class

    ''' <summary>Columns of a view; the String indexer finds a column by its FieldName (Nothing if none).</summary>
    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _gorunum As GridView

        Friend Sub New(gorunum As GridView)
            _gorunum = gorunum
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                For Each c In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.Gorunum = _gorunum
            MyBase.InsertItem(index, item)
            _gorunum.KolonlariKur()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As GridColumn)
            item.Gorunum = _gorunum
            MyBase.SetItem(index, item)
            _gorunum.KolonlariKur()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _gorunum.KolonlariKur()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _gorunum.KolonlariKur()
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As DevExpress.Data.ColumnSortOrder
    End Class

    ''' <summary>Sorting and grouping settings; kept, not applied (row handles stay data source indexes).</summary>
    Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)

        Public Property GroupCount As Integer

        Public Sub ClearAndAddRange(sortInfos As GridColumnSortInfo(), groupCount As Integer)
            Clear()
            For Each s In sortInfos
                Add(s)
            Next
            Me.GroupCount = groupCount
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public MustInherit Class BaseView
        Inherits Component
    End Class

    Public Class ColumnViewOptionsBehavior
        Private ReadOnly _gorunum As GridView
        Private _editable As Boolean = True

        Friend Sub New(gorunum As GridView)
            _gorunum = gorunum
        End Sub

        ''' <summary>False makes every cell of the view read-only.</summary>
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value
                _gorunum.KolonlariKur()
            End Set
        End Property
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GroupFooterShowMode
        Hidden
        VisibleIfExpanded
        VisibleAlways
    End Enum

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property GroupFooterShowMode As GroupFooterShowMode = GroupFooterShowMode.VisibleIfExpanded
    End Class

    Public Class RowCellStyleEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Appearance = appearance
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As AppearanceObject
    End Class

    Public Class RowCellClickEventArgs
        Inherits MouseEventArgs

        Public Sub New(e As MouseEventArgs, rowHandle As Integer, column As GridColumn)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
            Me.Column = column
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
    End Class

    Public Class CustomMasterRowEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, relationIndex As Integer)
            Me.RowHandle = rowHandle
            Me.RelationIndex = relationIndex
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property RelationIndex As Integer
    End Class

    ''' <summary>
    ''' A view of rows bound to a DataTable (its DefaultView) or a list. A row handle is the row's
    ''' index in that list, GetRow returns the bound item itself (a DataRowView for tables), and
    ''' SetRowCellValue writes into the bound item and raises CellValueChanged, as an edit in the
    ''' grid does. The view is shown in the DataGridView it is bound to (Bagla).
    ''' </summary>
    Public Class GridView
        Inherits BaseView

        Private Const GecersizSatir As Integer = Integer.MinValue

        Private _dataSource As Object
        Private _liste As IList
        Private _tablo As DataGridView
        Private _focusedRow As Integer = GecersizSatir
        Private _focusedColumn As GridColumn
        Private _detayAcilanSatir As Integer = -1
        Private _yaziyor As Boolean
        Private _kuruyor As Boolean

        Public Event CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        Public Event RowCellClick(sender As Object, e As RowCellClickEventArgs)
        Public Event RowCellStyle(sender As Object, e As RowCellStyleEventArgs)
        Public Event MasterRowExpanded(sender As Object, e As CustomMasterRowEventArgs)
        ''' <summary>A button of a button column was pressed (the focused row is the button's row).</summary>
        Friend Event ButtonPressed(sender As Object, e As ButtonPressedEventArgs)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            OptionsBehavior = New ColumnViewOptionsBehavior(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property OptionsBehavior As ColumnViewOptionsBehavior
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection
        Public Property RowHeight As Integer = -1

        Public ReadOnly Property DataSource As Object
            Get
                Return _dataSource
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(_liste Is Nothing, 0, _liste.Count)
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                Return _focusedRow
            End Get
            Set(value As Integer)
                If value = GridControl.NewItemRowHandle Then value = RowCount - 1
                _focusedRow = If(RowCount = 0, GecersizSatir, Math.Max(0, Math.Min(value, RowCount - 1)))
                HucreyeGit()
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                Return _focusedColumn
            End Get
            Set(value As GridColumn)
                _focusedColumn = value
                HucreyeGit()
            End Set
        End Property

        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle < 0 OrElse rowHandle >= RowCount Then Return Nothing
            Return _liste(rowHandle)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim oge = GetRow(rowHandle)
            Dim p = Ozellik(oge, fieldName)
            If p Is Nothing Then Return Nothing
            Return p.GetValue(oge)
        End Function

        ''' <summary>Writes a cell of the bound item and raises CellValueChanged. A value the field's type can't take is ignored.</summary>
        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim oge = GetRow(rowHandle)
            Dim p = Ozellik(oge, fieldName)
            If p Is Nothing OrElse p.IsReadOnly Then Return
            Dim tip = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
            Dim deger As Object = value
            If deger Is Nothing OrElse deger Is DBNull.Value OrElse
               (TypeOf deger Is String AndAlso CStr(deger) = "" AndAlso tip IsNot GetType(String) AndAlso tip IsNot GetType(Object)) Then
                deger = If(TypeOf oge Is DataRowView, DBNull.Value, Nothing)
            ElseIf tip IsNot GetType(Object) AndAlso Not tip.IsInstanceOfType(deger) Then
                Try
                    deger = Convert.ChangeType(deger, tip)
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                    Return
                End Try
            End If
            _yaziyor = True
            Try
                If TypeOf oge Is DataRowView Then
                    CType(oge, DataRowView).Row(p.Name) = deger
                Else
                    p.SetValue(oge, deger)
                End If
            Finally
                _yaziyor = False
            End Try
            If Not TypeOf _liste Is IBindingList AndAlso _tablo IsNot Nothing AndAlso rowHandle < _tablo.Rows.Count Then _tablo.InvalidateRow(rowHandle)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, Kolon(fieldName), value))
        End Sub

        ''' <summary>Adds an empty row at the end of the data source and focuses it.</summary>
        Public Sub AddNewRow()
            If TypeOf _liste Is DataView Then
                Dim t = CType(_liste, DataView).Table
                t.Rows.Add(t.NewRow())
            ElseIf _liste IsNot Nothing AndAlso Not _liste.IsFixedSize AndAlso _liste.GetType.IsGenericType Then
                _liste.Add(Activator.CreateInstance(_liste.GetType.GetGenericArguments()(0)))
                KaynakAta(_dataSource)
            Else
                Return
            End If
            FocusedRowHandle = RowCount - 1
        End Sub

        Public Sub ClearGrouping()
        End Sub

        Public Sub CollapseAllGroups()
        End Sub

        ''' <summary>
        ''' The detail rows of a master row: the relationIndex-th child relation of a DataRow, or the
        ''' relationIndex-th list property of an item. Nothing when the row has none.
        ''' </summary>
        Public Function GetDetailView(rowHandle As Integer, relationIndex As Integer) As BaseView
            Dim liste = DetayListesi(rowHandle, relationIndex)
            If liste Is Nothing Then Return Nothing
            Dim v As New GridView
            v.KaynakAta(liste)
            Return v
        End Function

        Private Function DetayListesi(rowHandle As Integer, relationIndex As Integer) As IList
            Dim oge = GetRow(rowHandle)
            If oge Is Nothing Then Return Nothing
            If TypeOf oge Is DataRowView Then
                Dim drv = CType(oge, DataRowView)
                Dim iliskiler = drv.Row.Table.ChildRelations
                Return If(relationIndex < iliskiler.Count, drv.CreateChildView(iliskiler(relationIndex)), Nothing)
            End If
            Dim n = 0
            For Each p As PropertyDescriptor In TypeDescriptor.GetProperties(oge)
                If GetType(IList).IsAssignableFrom(p.PropertyType) Then
                    If n = relationIndex Then Return CType(p.GetValue(oge), IList)
                    n += 1
                End If
            Next
            Return Nothing
        End Function

        Private Shared Function Ozellik(oge As Object, alan As String) As PropertyDescriptor
            If oge Is Nothing OrElse String.IsNullOrEmpty(alan) Then Return Nothing
            Return TypeDescriptor.GetProperties(oge).Find(alan, True)
        End Function

        ''' <summary>The view's column for a field, or a stand-alone column naming it.</summary>
        Private Function Kolon(alan As String) As GridColumn
            Dim c = Columns(alan)
            If c Is Nothing Then c = New GridColumn With {.FieldName = alan, .Name = alan}
            Return c
        End Function

        ''' <summary>Binds the view to a data source (DataTable, DataView or list) and shows it.</summary>
        Friend Sub KaynakAta(kaynak As Object)
            _dataSource = kaynak
            If TypeOf kaynak Is IListSource Then
                _liste = CType(kaynak, IListSource).GetList()
            Else
                _liste = TryCast(kaynak, IList)
            End If
            IfadeKolonlariniEkle()
            _focusedRow = If(RowCount > 0, 0, GecersizSatir)
            _detayAcilanSatir = -1
            Goster()
        End Sub

        Friend Sub RefreshData()
            If _dataSource IsNot Nothing Then KaynakAta(_dataSource)
        End Sub

        ''' <summary>Columns with an UnboundExpression become expression columns of the bound DataTable.</summary>
        Private Sub IfadeKolonlariniEkle()
            If Not TypeOf _liste Is DataView Then Return
            Dim t = CType(_liste, DataView).Table
            For Each c In Columns
                If c.UnboundExpression <> "" AndAlso Not t.Columns.Contains(c.FieldName) Then
                    t.Columns.Add(c.FieldName, GetType(Object), c.UnboundExpression.Replace("==", "="))
                End If
            Next
        End Sub

        ''' <summary>Shows the view in a DataGridView and follows its focus, edits, clicks and formatting.</summary>
        Friend Sub Bagla(tablo As DataGridView)
            _tablo = tablo
            tablo.AllowUserToAddRows = False
            AddHandler tablo.CurrentCellChanged, AddressOf TabloHucresiDegisti
            AddHandler tablo.CellValueChanged, AddressOf TabloDegeriDegisti
            AddHandler tablo.CellMouseClick, AddressOf TabloHucreTiklandi
            AddHandler tablo.CellFormatting, AddressOf TabloHucreBicimi
            AddHandler tablo.CellContentClick, AddressOf TabloDugmeTiklandi
            Goster()
        End Sub

        Friend Sub Coz()
            If _tablo Is Nothing Then Return
            RemoveHandler _tablo.CurrentCellChanged, AddressOf TabloHucresiDegisti
            RemoveHandler _tablo.CellValueChanged, AddressOf TabloDegeriDegisti
            RemoveHandler _tablo.CellMouseClick, AddressOf TabloHucreTiklandi
            RemoveHandler _tablo.CellFormatting, AddressOf TabloHucreBicimi
            RemoveHandler _tablo.CellContentClick, AddressOf TabloDugmeTiklandi
            _tablo = Nothing
        End Sub

        Private Sub Goster()
            If _tablo Is Nothing Then Return
            _kuruyor = True
            _tablo.DataSource = Nothing
            _kuruyor = False
            KolonlariKur()
            _tablo.DataSource = _dataSource
        End Sub

        ''' <summary>Rebuilds the DataGridView's columns from Columns (no columns: the grid makes them from the data).</summary>
        Friend Sub KolonlariKur()
            If _tablo Is Nothing Then Return
            _kuruyor = True
            _tablo.AutoGenerateColumns = Columns.Count = 0
            _tablo.Columns.Clear()
            For Each c In Columns
                Dim k = If(c.Sablon Is Nothing, New DataGridViewTextBoxColumn, CType(c.Sablon.Clone(), DataGridViewColumn))
                k.Name = c.FieldName
                k.DataPropertyName = c.FieldName
                k.HeaderText = c.Caption
                k.Width = Math.Max(c.Width, k.MinimumWidth)
                k.Visible = c.Visible
                k.ReadOnly = c.SaltOkunur OrElse Not OptionsBehavior.Editable
                _tablo.Columns.Add(k)
                If c.Dugme IsNot Nothing AndAlso Not TypeOf k Is DataGridViewButtonColumn Then
                    _tablo.Columns.Add(New DataGridViewButtonColumn With {.Name = c.FieldName & "#", .HeaderText = "", .Text = "...",
                                       .UseColumnTextForButtonValue = True, .Width = 24, .Visible = c.Visible})
                End If
            Next
            _kuruyor = False
            HucreyeGit()
        End Sub

        Private Sub HucreyeGit()
            If _tablo Is Nothing OrElse _focusedRow < 0 OrElse _focusedRow >= _tablo.Rows.Count Then Return
            Dim k As DataGridViewColumn = Nothing
            If _focusedColumn IsNot Nothing AndAlso _tablo.Columns.Contains(_focusedColumn.FieldName) Then k = _tablo.Columns(_focusedColumn.FieldName)
            If k Is Nothing OrElse Not k.Visible Then k = _tablo.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            If k IsNot Nothing Then _tablo.CurrentCell = _tablo(k.Index, _focusedRow)
        End Sub

        Private Function TabloKolonu(indeks As Integer) As GridColumn
            Return Kolon(_tablo.Columns(indeks).Name.TrimEnd("#"c))
        End Function

        Private Sub TabloHucresiDegisti(sender As Object, e As EventArgs)
            Dim h = _tablo.CurrentCell
            If _kuruyor OrElse h Is Nothing Then Return
            _focusedRow = h.RowIndex
            _focusedColumn = Columns(_tablo.Columns(h.ColumnIndex).Name)
            If h.RowIndex <> _detayAcilanSatir AndAlso DetayListesi(h.RowIndex, 0) IsNot Nothing Then
                _detayAcilanSatir = h.RowIndex
                RaiseEvent MasterRowExpanded(Me, New CustomMasterRowEventArgs(h.RowIndex, 0))
            End If
        End Sub

        Private Sub TabloDegeriDegisti(sender As Object, e As DataGridViewCellEventArgs)
            If _yaziyor OrElse _kuruyor OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim c = TabloKolonu(e.ColumnIndex)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(e.RowIndex, c, GetRowCellValue(e.RowIndex, c.FieldName)))
        End Sub

        Private Sub TabloHucreTiklandi(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(e, e.RowIndex, TabloKolonu(e.ColumnIndex)))
        End Sub

        Private Sub TabloHucreBicimi(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim a As New AppearanceObject
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(e.RowIndex, TabloKolonu(e.ColumnIndex), a))
            If a.BackColor <> Color.Empty Then e.CellStyle.BackColor = a.BackColor
            If a.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = a.ForeColor
            If a.Font IsNot Nothing Then e.CellStyle.Font = a.Font
        End Sub

        Private Sub TabloDugmeTiklandi(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf _tablo.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Return
            Dim c = TabloKolonu(e.ColumnIndex)
            If c.Dugme Is Nothing Then Return
            _focusedRow = e.RowIndex
            RaiseEvent ButtonPressed(Me, New ButtonPressedEventArgs(c.Dugme))
        End Sub
    End Class

End Namespace
