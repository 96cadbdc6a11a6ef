' Stand-in for the maker's grid and list helpers of module eyazdll4 (eyaz): IZGARA2, KOLON_OKU, Tablo_Kolon_Kaydet, LCD_doldur.
Imports System.IO
Imports System.Windows.Forms

Namespace eyaz
    Partial Public Module eyazdll4

        ''' <summary>Adds configured columns to a plain DataGridView (the grid then shows only these).</summary>
        Public Class IZGARA2

            ''' <summary>
            ''' Adds a column bound to field alan. tip: "CH" check box, "CEH" check box of Evet/Hayır
            ''' text, anything else ("T", "TZ") text. saltOkunur / gorunur: read-only, visible.
            ''' </summary>
            Public Sub Kolon_Ekle(dgv As DataGridView, tip As String, sira As Integer, baslik As String, alan As String, genislik As Integer,
                                  maxUzunluk As Integer, varsayilan As String, format As String, hizalama As Integer, saltOkunur As Boolean,
                                  gorunur As Boolean, arkaRenk As Color, yaziRenk As Color, siralama As DataGridViewColumnSortMode, yazi As Font)
                Dim k As DataGridViewColumn
                If tip = "CH" Then
                    k = New DataGridViewCheckBoxColumn With {.CellTemplate = New OnayHucresi}
                ElseIf tip = "CEH" Then
                    k = New DataGridViewCheckBoxColumn With {.CellTemplate = New OnayHucresi, .TrueValue = "Evet", .FalseValue = "Hayır"}
                Else
                    k = New DataGridViewTextBoxColumn With {.MaxInputLength = If(maxUzunluk > 0, maxUzunluk, 32767)}
                End If
                k.Name = alan
                k.DataPropertyName = alan
                k.HeaderText = baslik
                k.Width = Math.Max(genislik, k.MinimumWidth)
                k.Visible = gorunur
                k.ReadOnly = saltOkunur
                k.SortMode = siralama
                k.DefaultCellStyle.Format = format
                If hizalama <> 0 Then k.DefaultCellStyle.Alignment = CType(hizalama, DataGridViewContentAlignment)
                k.DefaultCellStyle.BackColor = arkaRenk
                k.DefaultCellStyle.ForeColor = yaziRenk
                k.DefaultCellStyle.Font = yazi
                dgv.AutoGenerateColumns = False
                dgv.Columns.Add(k)
            End Sub

            Public Sub Kolon_Ekle(dgv As DataGridView, tip As String, sira As Integer, baslik As String, alan As String, genislik As Integer,
                                  varsayilan As String, format As String, hizalama As Integer, saltOkunur As Boolean,
                                  gorunur As Boolean, arkaRenk As Color, yaziRenk As Color, siralama As DataGridViewColumnSortMode, yazi As Font)
                Kolon_Ekle(dgv, tip, sira, baslik, alan, genislik, 0, varsayilan, format, hizalama, saltOkunur, gorunur, arkaRenk, yaziRenk, siralama, yazi)
            End Sub
        End Class

        ''' <summary>File keeping the column layout of a form's grid under a key.</summary>
        Private Function KolonDosyasi(anahtar As String, form As Form) As String
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "eyaz", form.Name & "_" & anahtar & ".kolon")
        End Function

        ''' <summary>Restores the column order and widths saved by Tablo_Kolon_Kaydet (nothing when none was saved).</summary>
        Public Sub KOLON_OKU(anahtar As String, dgv As DataGridView, form As Form)
            Dim dosya = KolonDosyasi(anahtar, form)
            If Not File.Exists(dosya) Then Return
            Dim kolonlar As New List(Of KeyValuePair(Of DataGridViewColumn, Integer))
            For Each satir In File.ReadAllLines(dosya)
                Dim p = satir.Split(";"c)
                If p.Length = 3 AndAlso dgv.Columns.Contains(p(0)) Then
                    Dim k = dgv.Columns(p(0))
                    k.Width = Math.Max(CInt(Val(p(2))), k.MinimumWidth)
                    kolonlar.Add(New KeyValuePair(Of DataGridViewColumn, Integer)(k, CInt(Val(p(1)))))
                End If
            Next
            For Each k In kolonlar.OrderBy(Function(x) x.Value)
                k.Key.DisplayIndex = Math.Min(k.Value, dgv.Columns.Count - 1)
            Next
        End Sub

        ''' <summary>Saves the grid's column order and widths under the key (a line "name;order;width" per column).</summary>
        Public Sub Tablo_Kolon_Kaydet(anahtar As String, dgv As DataGridView, form As Form)
            Dim dosya = KolonDosyasi(anahtar, form)
            Directory.CreateDirectory(Path.GetDirectoryName(dosya))
            File.WriteAllLines(dosya, From k As DataGridViewColumn In dgv.Columns Select k.Name & ";" & k.DisplayIndex & ";" & k.Width)
        End Sub

        ''' <summary>Fills a combo box or list box from the table: shows metinAlani, SelectedValue is degerAlani.</summary>
        Public Sub LCD_doldur(tablo As DataTable, degerAlani As String, metinAlani As String, liste As ListControl)
            liste.DataSource = Nothing
            liste.DisplayMember = metinAlani
            liste.ValueMember = degerAlani
            liste.DataSource = tablo
        End Sub

    End Module

    ''' <summary>
    ''' Check box cell that shows a number (1 or -1 / 0) or Evet / Hayır as checked / unchecked, and
    ''' writes a tick back as the column's TrueValue / FalseValue when it has them (Evet / Hayır).
    ''' </summary>
    Friend Class OnayHucresi
        Inherits DataGridViewCheckBoxCell

        ' Mono draws the box, and starts an edit (which a click then toggles), from the raw value,
        ' where only a Boolean counts as ticked; and it writes a tick back as "True" / "False".
        ' Here both start from the tick shown, and the tick is written as TrueValue / FalseValue.
        Public Overrides Sub PrepareEditingCellForEdit(selectAll As Boolean)
            EditingCellFormattedValue = Equals(FormattedValue, True)
            EditingCellValueChanged = True
        End Sub

        Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle,
                                                      formattedValueTypeConverter As System.ComponentModel.TypeConverter,
                                                      valueTypeConverter As System.ComponentModel.TypeConverter) As Object
            If TrueValue IsNot Nothing AndAlso TypeOf formattedValue Is Boolean Then Return If(CBool(formattedValue), TrueValue, FalseValue)
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function

        Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer,
                                      elementState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String,
                                      cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle,
                                      paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle,
                         paintParts And Not DataGridViewPaintParts.ContentForeground)
            If (paintParts And DataGridViewPaintParts.ContentForeground) = 0 Then Return
            Dim tik As Boolean = Equals(If(IsInEditMode, EditingCellFormattedValue, formattedValue), True)
            CheckBoxRenderer.DrawCheckBox(graphics, New Point(cellBounds.X + (cellBounds.Width - 13) \ 2, cellBounds.Y + (cellBounds.Height - 13) \ 2),
                                          If(tik, VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
        End Sub

        Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle,
                                                       valueTypeConverter As System.ComponentModel.TypeConverter,
                                                       formattedValueTypeConverter As System.ComponentModel.TypeConverter,
                                                       context As DataGridViewDataErrorContexts) As Object
            If TypeOf value Is String Then
                value = (CStr(value) = "Evet" OrElse Val(value) <> 0)
            ElseIf value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso Not TypeOf value Is Boolean AndAlso IsNumeric(value) Then
                value = (Val(value) <> 0)
            End If
            Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
        End Function
    End Class
End Namespace
