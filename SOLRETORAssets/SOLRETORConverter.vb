Imports System.Data

Public Class SOLRETORConverter
    ''' <summary>
    ''' One column per public property of T, typed as the property, and one row per item.
    ''' </summary>
    Public Shared Function ConvertToDataTable(Of T)(list As IEnumerable(Of T)) As DataTable
        Dim table As New DataTable(GetType(T).Name)
        Dim props = GetType(T).GetProperties()
        For Each prop In props
            table.Columns.Add(prop.Name, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType))
        Next
        For Each item In list
            Dim row = table.NewRow()
            For Each prop In props
                row(prop.Name) = If(prop.GetValue(item), DBNull.Value)
            Next
            table.Rows.Add(row)
        Next
        Return table
    End Function
End Class
