Imports System.Configuration
Imports System.Data
Imports Npgsql
Imports NpgsqlTypes

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>Connections to the CAS database that web.config names, and commands with parameters.</summary>
    Friend Module DataAccess

        Friend Function OpenConnection() As NpgsqlConnection
            Dim objCon As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            objCon.Open()
            Return objCon
        End Function

        ''' <summary>
        ''' Makes a command whose parameters @p0, @p1, ... take objValues in order. Nothing, an empty text
        ''' and DateTime.MinValue go as NULL; a text goes untyped, so the database reads it as the type of
        ''' the column it meets, and refuses it where it does not fit.
        ''' </summary>
        Friend Function NewCommand(ByVal objCon As NpgsqlConnection, ByVal strSql As String, ByVal ParamArray objValues() As Object) As NpgsqlCommand
            Dim objCmd As New NpgsqlCommand(strSql, objCon)
            For intIndex As Integer = 0 To objValues.Length - 1
                Dim objValue As Object = objValues(intIndex)
                If objValue Is Nothing OrElse "".Equals(objValue) OrElse Date.MinValue.Equals(objValue) Then
                    objValue = DBNull.Value
                End If
                If TypeOf objValue Is String Then
                    objCmd.Parameters.Add(New NpgsqlParameter("p" & intIndex, NpgsqlDbType.Unknown) With {.Value = objValue})
                Else
                    objCmd.Parameters.AddWithValue("p" & intIndex, objValue)
                End If
            Next
            Return objCmd
        End Function

        Friend Function GetTable(ByVal strSql As String, ByVal ParamArray objValues() As Object) As DataTable
            Dim dtResult As New DataTable
            Using objCon As NpgsqlConnection = OpenConnection()
                Using objAdapter As New NpgsqlDataAdapter(NewCommand(objCon, strSql, objValues))
                    objAdapter.Fill(dtResult)
                End Using
            End Using
            Return dtResult
        End Function
    End Module
End Namespace
