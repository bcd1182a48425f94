Imports Npgsql

Namespace CAS.Domain

    ''' <summary>
    ''' Runs the business layer's SQL on the PostgreSQL database named by the BloodBank connection
    ''' string. Values are passed as parameters @p0, @p1, ... in the order given.
    ''' </summary>
    Friend Module Database

        ''' <summary>
        ''' Opens a new connection on each call; the caller owns it and must dispose it, as the
        ''' Using blocks below and in SaveParameter do.
        ''' </summary>
        Friend Function Connect() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("BloodBank").ConnectionString)
            connection.Open()
            Return connection
        End Function

        Friend Function Command(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal values As Object()) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' The table is filled before the connection closes, so it stays usable afterwards; its
        ''' column names are the query's aliases.
        ''' </summary>
        Friend Function GetTable(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
            Dim table As New DataTable
            Using connection As NpgsqlConnection = Connect()
                Using reader As NpgsqlDataReader = Command(connection, sql, values).ExecuteReader()
                    table.Load(reader)
                End Using
            End Using
            Return table
        End Function

        ''' <summary>
        ''' Returns the first column of the first row; no row and a NULL value both come back as
        ''' Nothing, so callers such as GetHospitalSettings can supply their own default.
        ''' </summary>
        Friend Function GetValue(ByVal sql As String, ByVal ParamArray values As Object()) As Object
            Using connection As NpgsqlConnection = Connect()
                Dim result As Object = Command(connection, sql, values).ExecuteScalar()
                Return If(IsDBNull(result), Nothing, result)
            End Using
        End Function

    End Module

End Namespace
