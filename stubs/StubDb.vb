' Shared by the stand-ins in stubs/ (not itself a stand-in): runs one query, with the values as
' parameters @p0, @p1, ..., on the "Pharmacy" database of web.config.
Public Module StubDb

    Public Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using da As New NpgsqlDataAdapter(sql, Configuration.ConfigurationManager.ConnectionStrings("Pharmacy").ConnectionString)
            For i As Integer = 0 To values.Length - 1
                da.SelectCommand.Parameters.AddWithValue("p" & i, values(i))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

End Module
