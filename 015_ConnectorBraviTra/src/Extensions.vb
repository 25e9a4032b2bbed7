' Converts a list into a DataTable with one column per public property of T and one row per item.
Imports System.ComponentModel

Module Extensions

    Public Function ToDataTable(Of T)(ByVal data As IList(Of T)) As DataTable
        Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(GetType(T))
        Dim table As New DataTable()
        For Each prop As PropertyDescriptor In props
            ' A Nullable(Of X) property gets an X column, because DataTable columns cannot hold
            ' Nullable types.
            table.Columns.Add(prop.Name, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType))
        Next
        For Each item As T In data
            Dim row As DataRow = table.NewRow()
            For Each prop As PropertyDescriptor In props
                ' Nothing becomes an empty string for String properties and DBNull for all others.
                row(prop.Name) = If(prop.GetValue(item), If(prop.PropertyType Is GetType(String), CObj(""), DBNull.Value))
            Next
            table.Rows.Add(row)
        Next

        Return table
    End Function

End Module
