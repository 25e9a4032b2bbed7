Module Extensions

    ''' <summary>
    ''' Convert a List of Type (using Reflection) to a DataTable
    ''' </summary>
    ''' <typeparam name="T">Type</typeparam>
    ''' <param name="data">List of type</param>
    ''' <returns>DataTable</returns>
    Public Function ToDataTable(Of T)(ByVal data As IList(Of T)) As DataTable
        ' Nullable property types are mapped to their underlying type, because a DataTable column
        ' cannot have a Nullable(Of T) type.
        Dim props = System.ComponentModel.TypeDescriptor.GetProperties(GetType(T))
        Dim table = New DataTable()
        For Each prop As System.ComponentModel.PropertyDescriptor In props
            table.Columns.Add(prop.Name, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType))
        Next

        For Each item As T In data
            Dim row = table.NewRow()
            For Each prop As System.ComponentModel.PropertyDescriptor In props
                ' A property that returns Nothing is stored as DBNull.Value, the marker a
                ' DataTable uses for a missing value.
                row(prop.Name) = If(prop.GetValue(item), DBNull.Value)
            Next
            table.Rows.Add(row)
        Next

        Return table
    End Function

End Module
