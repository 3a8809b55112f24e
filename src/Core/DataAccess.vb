Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Runs a query on the "Indent" connection string of web.config; the values are passed as
    ''' the parameters @p0, @p1, ... in their order.
    ''' </summary>
    Friend Class DataAccess
        Friend Shared Function GetDataTable(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Using connection As New MySqlConnection(ConfigurationManager.ConnectionStrings("Indent").ConnectionString)
                Using command As New MySqlCommand(Sql, connection)
                    For index = 0 To Values.Length - 1
                        command.Parameters.AddWithValue("@p" & index, Values(index))
                    Next
                    Dim dtResult As New DataTable
                    Using adapter As New MySqlDataAdapter(command)
                        adapter.Fill(dtResult)
                    End Using
                    Return dtResult
                End Using
            End Using
        End Function
    End Class

End Namespace
