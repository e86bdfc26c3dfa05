Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>Runs a query on the hospital database (web.config connection string "LabDb") and returns its rows.</summary>
    Friend Module DataAccess

        Friend Function GetDataTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable("Result")
            Using con As New MySqlConnection(ConfigurationManager.ConnectionStrings("LabDb").ConnectionString)
                Using cmd As New MySqlCommand(sql, con)
                    For i As Integer = 0 To values.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, values(i))
                    Next
                    Using da As New MySqlDataAdapter(cmd)
                        ' Fill opens the closed connection itself and closes it again afterwards,
                        ' so nothing here calls Open.
                        da.Fill(dt)
                    End Using
                End Using
            End Using
            Return dt
        End Function

    End Module

End Namespace
