Imports System.Data
Imports Npgsql

''' <summary>The test site's database: new admissions for the tests, and what the page stored.</summary>
Public Module TestDb
    Private ReadOnly ConnectionString As String = If(Environment.GetEnvironmentVariable("DELIVERY_DB"),
        "Host=127.0.0.1;Port=5432;Database=deliveryentry_test;Username=cas;Password=cas")

    Public Function Query(sql As String, ParamArray values() As Object) As DataTable
        Using con As New NpgsqlConnection(ConnectionString)
            con.Open()
            Using cmd As New NpgsqlCommand(sql, con)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, values(i))
                Next
                Dim table As New DataTable()
                table.Load(cmd.ExecuteReader())
                Return table
            End Using
        End Using
    End Function

    ''' <summary>Admits a patient, sample patient PT1001 unless told, again under a new IP number, so that each test has a mother of its own.</summary>
    Public Function NewAdmission(Optional ptNo As String = "PT1001") As String
        Dim ipNo = "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Query("INSERT INTO admission (ip_no, pt_no, admit_date, rm_code) VALUES (@p0, @p1, '2026-12-14 09:30', 'W12')", ipNo, ptNo)
        Return ipNo
    End Function

    Public Function Deliveries(ipNo As String) As DataTable
        Return Query("SELECT * FROM delreg WHERE ip_no = @p0", ipNo)
    End Function

    Public Function Links(table As String, column As String, slno As String) As String
        Return String.Join(",", Query("SELECT " & column & " FROM " & table & " WHERE drc_slno = @p0 ORDER BY 1", slno).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    End Function
End Module
