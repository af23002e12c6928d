Namespace Cylaza.Sysatro.CAS.SqlDataLayer

    ' Runs SQL against the database named by the connection string "CAS" in web.config.
    Public Class SqlHelper

        ''' <summary>
        ''' Opens a new connection for each call and loads every row into the DataTable before the
        ''' connection closes, so callers keep the data without the connection.
        ''' </summary>
        Public Shared Function ExecuteDataTable(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim dt As New DataTable
            Using con As NpgsqlConnection = OpenConnection(), cmd As New NpgsqlCommand(sql, con)
                cmd.Parameters.AddRange(parameters)
                Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                    dt.Load(reader)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' Returns the number of rows that the statement changed.
        ''' </summary>
        Public Shared Function ExecuteNonQuery(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As Integer
            Using con As NpgsqlConnection = OpenConnection(), cmd As New NpgsqlCommand(sql, con)
                cmd.Parameters.AddRange(parameters)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Returned open so that the callers' Using blocks own and close it; without a "CAS" entry,
        ''' ConnectionStrings returns Nothing and this line throws.
        ''' </summary>
        Private Shared Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

    End Class

End Namespace
