Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Module Extensions
    <Extension()>
    Public Function ToDataTable(Of T)(data As IList(Of T)) As DataTable
        Dim properties = TypeDescriptor.GetProperties(GetType(T))
        Dim table As New DataTable()
        Dim prop As PropertyDescriptor
        For Each prop In properties
            ' Nullable types map to their underlying type because DataTable columns cannot be
            ' Nullable(Of T).
            table.Columns.Add(prop.Name, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType))
        Next
        For Each item As T In data
            Dim row = table.NewRow()
            For Each itemProp As PropertyDescriptor In properties
                ' A property value of Nothing is stored as an empty string in string or object
                ' columns, and as DBNull in typed columns.
                Dim colType = table.Columns(itemProp.Name).DataType
                row(itemProp.Name) = If(itemProp.GetValue(item), If(colType Is GetType(String) OrElse colType Is GetType(Object), CObj(""), DBNull.Value))
            Next
            table.Rows.Add(row)
        Next
        Return table
    End Function
End Module
