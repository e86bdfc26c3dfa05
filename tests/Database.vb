<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs a statement on the screen's database (the one start.sh serves), for tests that change a setting.</summary>
Public Module Database

    Public Sub Execute(ByVal sql As String)
        Using con As New MySqlConnector.MySqlConnection("Server=127.0.0.1;Port=3306;Database=lab;User ID=labapp;Password=labapp;")
            con.Open()
            Using cmd As New MySqlConnector.MySqlCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Module
