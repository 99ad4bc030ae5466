Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Runs the business classes' SQL on the database named by the connection string "DrugMarking".
    ''' </summary>
    Friend Class DataAccess

        ''' <summary>
        ''' Reads the "DrugMarking" connection string on every call and returns a connection that is
        ''' already open. The caller owns it and has to dispose it, as GetDataTable, GetScalar and
        ''' DrugBLL.MarkDrugToPatient do with Using blocks.
        ''' </summary>
        Public Shared Function OpenConnection() As NpgsqlConnection
            Dim oConn As New NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("DrugMarking").ConnectionString)
            oConn.Open()
            Return oConn
        End Function

        Public Shared Function GetDataTable(ByVal sSql As String, ByVal ParamArray oParams() As NpgsqlParameter) As DataTable
            Dim dtResult As New DataTable
            Using oConn As NpgsqlConnection = OpenConnection()
                Using oCmd As New NpgsqlCommand(sSql, oConn)
                    ' With no parameters the ParamArray arrives as an empty array, so nothing is
                    ' added and the SQL must hold no @ placeholders, as in SettingsBLL.
                    oCmd.Parameters.AddRange(oParams)
                    Using oAdapter As New NpgsqlDataAdapter(oCmd)
                        oAdapter.Fill(dtResult)
                    End Using
                End Using
            End Using
            Return dtResult
        End Function

        Public Shared Function GetScalar(ByVal sSql As String, ByVal ParamArray oParams() As NpgsqlParameter) As Object
            Using oConn As NpgsqlConnection = OpenConnection()
                Using oCmd As New NpgsqlCommand(sSql, oConn)
                    oCmd.Parameters.AddRange(oParams)
                    ' ExecuteScalar gives the first column of the first row, or Nothing when the
                    ' query returns no row; the Using blocks close the connection once the value
                    ' is returned.
                    Return oCmd.ExecuteScalar()
                End Using
            End Using
        End Function
    End Class
End Namespace
