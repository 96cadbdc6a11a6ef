Imports System.Data.DataTableExtensions
Module SharedExtensions

    <System.Runtime.CompilerServices.Extension()>
    Public Function ParseToClass(Of T)(ByVal sourceData As DataTable) As List(Of T)

        Dim list = New List(Of T)()
        Dim propertyType As Type = GetType(T)
        Dim propertyList = (propertyType.GetProperties())
        Dim rowLength As UInteger = CType(sourceData.Rows.Count(), UInteger)
        Dim columnLength As UInteger = CType(sourceData.Columns.Count(), UInteger)
        Dim propertyLength As UInteger = CType(propertyList.Length(), UInteger)
        For i As Integer = 0 To CInt(rowLength - 1)
            Dim obj = Activator.CreateInstance(Of T)()
            For j As Integer = 0 To CInt(columnLength - 1)
                For k As Integer = 0 To CInt(propertyLength - 1)
                    If sourceData.Columns(j).ColumnName.ToLower() = propertyList(k).Name.ToLower() Then
                        Dim value = sourceData.Rows(i)(j)
                        propertyList(k).SetValue(obj, Convert.ChangeType(value.ToString(), propertyList(k).PropertyType), Nothing)
                        '*********************COLUMN CHANGE YOUR DATE COLUMN*******************
                    ElseIf sourceData.Columns(j).ColumnName.ToLower() = "date" Then
                        '*********************PROPERTY CHANGE YOUR DATE COLUMN*******************
                        If propertyList(k).Name.ToLower() = "datex" Then
                            Dim value = sourceData.Rows(i)(j)
                            propertyList(k).SetValue(obj, Convert.ChangeType(value.ToString(), propertyList(k).PropertyType), Nothing)
                        End If
                    End If
                Next
            Next
            list.Add(obj)
        Next
        Return list

    End Function

End Module
