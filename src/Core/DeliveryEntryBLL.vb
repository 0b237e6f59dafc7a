Imports System.Collections.Generic
Imports System.Data
Imports System.Reflection
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>The delivery register: one record for an admitted mother, with the doctors and nurses of the delivery.</summary>
    Public Class DeliveryEntryBLL

        ' The register's columns that Save and Update write, in the order of Values.
        Private Shared ReadOnly strColumns() As String = {"drc_deltype", "drc_abnormaltype", "drd_deliverydate", "drn_gravida", "drn_para", "drn_hb",
            "drn_terminweeks", "drd_edd", "drc_complication", "drc_deliverynotes", "drn_firsthour", "drn_firstmin", "drn_sechour", "drn_secmin",
            "drn_thirdhour", "drn_thirdmin", "drn_placentawt", "drc_placentaunit", "drn_cordlength", "drc_bloodloss", "drn_apgarone", "drn_apgarfive",
            "drc_anesthtype", "drc_anesdocode", "drc_babysex", "drn_babywt", "drn_babyht", "drc_alive", "drc_stillbirth", "drc_iud", "drc_pddocode",
            "drn_conducteddocode", "drc_unit"}

        Private Shared Function Values(ByVal objDelivery As DeliveryDto) As List(Of Object)
            With objDelivery
                Return New List(Of Object) From {.DRC_DELTYPE, .DRC_ABNORMALTYPE, .DRD_DELIVERYDATE, .DRN_GRAVIDA, .DRN_PARA, .DRN_HB,
                    .DRN_TERMINWEEKS, .DRD_EDD, .DRC_COMPLICATION, .DRC_DELIVERYNOTES, .DRN_FIRSTHOUR, .DRN_FIRSTMIN, .DRN_SECHOUR, .DRN_SECMIN,
                    .DRN_THIRDHOUR, .DRN_THIRDMIN, .DRN_PLACENTAWT, .DRC_PLACENTAUNIT, .DRN_CORDLENGTH, .DRC_BLOODLOSS, .DRN_APGARONE, .DRN_APGARFIVE,
                    .DRC_ANESTHTYPE, .DRC_ANESDOCODE, .DRC_BABYSEX, .DRN_BABYWT, .DRN_BABYHT, .DRC_ALIVE, .DRC_STILLBIRTH, .DRC_IUD, .DRC_PDDOCODE,
                    .DRN_CONDUCTEDDOCODE, .DRC_UNIT}
            End With
        End Function

        ''' <summary>
        ''' The delivery saved for the admission IpNo of patient Pt_No, whichever doctor opens it, with the
        ''' descriptions of its abnormal type, anaesthesia type and unit; no row when none is saved.
        ''' </summary>
        Public Function GetDeliveryDetails(ByVal DoCode As String, ByVal IpNo As String, ByVal Pt_No As String) As DataTable
            ' The LEFT JOINs keep the record when its abnormal type, anaesthesia type or unit code
            ' is empty or missing from its master list. In that case the description comes back as
            ' NULL.
            Return GetTable("SELECT d.*, t.dtc_desc, a.anc_desc, u.utc_desc FROM delreg d" &
                " LEFT JOIN deltype t ON t.dtc_code = d.drc_abnormaltype LEFT JOIN anaesthesia a ON a.anc_code = d.drc_anesthtype" &
                " LEFT JOIN unit u ON u.utc_code = d.drc_unit WHERE d.ip_no = @p0 AND d.pt_no = @p1", IpNo, Pt_No)
        End Function

        Public Function GetdoctorNamebyid(ByVal strDoCode As String) As String
            ' Returns the name from the first row found, or an empty text when no doctor has that
            ' code.
            Dim dtDoctor As DataTable = GetTable("SELECT do_name FROM doctor WHERE do_code = @p0", strDoCode)
            Return If(dtDoctor.Rows.Count > 0, CStr(dtDoctor.Rows(0)("do_name")), "")
        End Function

        ''' <summary>Every doctor; DRC_SLNO holds a value only where the doctor is linked to delivery strDrSlno.</summary>
        Public Function GetDoctorNames(ByVal strDrSlno As String) As DataTable
            ' The serial test sits in the ON clause, not in WHERE, so every doctor stays in the
            ' result and only linked doctors get drc_slno. An empty or unknown serial leaves every
            ' doctor unlinked.
            Return GetTable("SELECT d.do_name AS DocName, d.do_code AS DoCode, l.drc_slno FROM doctor d" &
                " LEFT JOIN delreg_doctor l ON l.do_code = d.do_code AND l.drc_slno = @p0 ORDER BY d.do_name", strDrSlno)
        End Function

        ''' <summary>Every nurse; DRC_SLNO holds a value only where the nurse is linked to delivery strDrSlno.</summary>
        Public Function GetNurseNames(ByVal strDrSlno As String) As DataTable
            ' Same shape as GetDoctorNames, keyed on nr_slno: every nurse, sorted by name, with
            ' drc_slno set only for nurses linked to the serial.
            Return GetTable("SELECT n.nr_name, n.nr_slno, l.drc_slno FROM nurse n" &
                " LEFT JOIN delreg_nurse l ON l.nr_slno = n.nr_slno AND l.drc_slno = @p0 ORDER BY n.nr_name", strDrSlno)
        End Function

        ''' <summary>The entries (code, name) of master list strList whose name holds strTerm; none for an unknown list.</summary>
        Public Function GetLookup(ByVal strList As String, ByVal strTerm As String) As DataTable
            Dim strMaster As String
            ' strList only picks one of these four fixed queries and never enters the SQL text
            ' itself, so the term is the only value sent as a parameter.
            Select Case strList
                Case "deltype"
                    strMaster = "SELECT dtc_code AS code, dtc_desc AS name FROM deltype"
                Case "anaesthesia"
                    strMaster = "SELECT anc_code AS code, anc_desc AS name FROM anaesthesia"
                Case "doctor"
                    strMaster = "SELECT do_code AS code, do_name AS name FROM doctor"
                Case "unit"
                    strMaster = "SELECT utc_code AS code, utc_desc AS name FROM unit"
                Case Else
                    Return New DataTable
            End Select
            ' The match is a case-blind substring test: the term "dur" finds a name holding
            ' "Epidural". The ::text cast gives the untyped text parameter a type for lower. A
            ' missing term becomes "", which NewCommand sends as NULL, so strpos yields NULL and
            ' no entry is returned.
            Return GetTable("SELECT code, name FROM (" & strMaster & ") m WHERE strpos(lower(name), lower(@p0::text)) > 0 ORDER BY name", If(strTerm, ""))
        End Function

        ''' <summary>Stores a new record under a new serial number, with its links; False where the database refuses it.</summary>
        Public Function Save(ByVal objDelivery As DeliveryDto, ByVal objNurses As List(Of DelregNurseDto), ByVal objDoctors As List(Of DelregDoctorDto)) As Boolean
            Return Store(objDelivery, objNurses, objDoctors, True)
        End Function

        ''' <summary>Changes record DRC_SLNO and replaces its links; False where the database refuses it.</summary>
        Public Function Update(ByVal objDelivery As DeliveryDto, ByVal objNurses As List(Of DelregNurseDto), ByVal objDoctors As List(Of DelregDoctorDto)) As Boolean
            ' Update leaves PT_NO, IP_NO and DO_CODE as stored; only the register columns and the
            ' links change.
            Return Store(objDelivery, objNurses, objDoctors, False)
        End Function

        Private Function Store(ByVal objDelivery As DeliveryDto, ByVal objNurses As List(Of DelregNurseDto), ByVal objDoctors As List(Of DelregDoctorDto), ByVal blnNew As Boolean) As Boolean
            ' Holds the 33 register values in strColumns order, as @p0 to @p32; each branch below
            ' appends to this list.
            Dim objValues As List(Of Object) = Values(objDelivery)
            Try
                ' Every statement runs on this one connection inside its transaction. An exception
                ' before Commit leaves the Using blocks, and disposing an uncommitted transaction
                ' rolls it back, so the record and its links change together or not at all.
                Using objCon As NpgsqlConnection = OpenConnection(), objTran As NpgsqlTransaction = objCon.BeginTransaction()
                    Dim strSlno As String = objDelivery.DRC_SLNO
                    If blnNew Then
                        objValues.AddRange({objDelivery.PT_NO, objDelivery.IP_NO, objDelivery.DO_CODE})
                        ' The key values go to @p33 (pt_no), @p34 (ip_no) and @p35 (do_code).
                        ' drc_slno is not a parameter: it is the next value of delreg_slno_seq
                        ' cast to text. RETURNING hands that serial back so the link inserts below
                        ' can use it, which means the DRC_SLNO passed in is ignored here.
                        strSlno = CStr(NewCommand(objCon, "INSERT INTO delreg (" & String.Join(", ", strColumns) & ", pt_no, ip_no, do_code, drc_slno) VALUES (" &
                            String.Join(", ", Enumerable.Range(0, objValues.Count).Select(Function(i) "@p" & i)) & ", nextval('delreg_slno_seq')::varchar) RETURNING drc_slno",
                            objValues.ToArray()).ExecuteScalar())
                    Else
                        objValues.Add(strSlno)
                        ' Each column c at position i becomes "c = @pi". The serial appended just
                        ' above is @p33, the index equal to strColumns.Length. An unknown serial
                        ' updates no row and raises no error.
                        NewCommand(objCon, "UPDATE delreg SET " & String.Join(", ", strColumns.Select(Function(c, i) c & " = @p" & i)) &
                            " WHERE drc_slno = @p" & strColumns.Length, objValues.ToArray()).ExecuteNonQuery()
                        ' The old links are deleted here and the new ones are inserted below, so
                        ' the lists passed in replace them completely. An empty list leaves the
                        ' record with no links of that kind.
                        DeleteLinks(objCon, strSlno)
                    End If
                    ' A list that is Nothing makes For Each throw; the Catch turns that into
                    ' False, and the rollback leaves nothing stored.
                    For Each objDoctor As DelregDoctorDto In objDoctors
                        NewCommand(objCon, "INSERT INTO delreg_doctor (drc_slno, do_code) VALUES (@p0, @p1)", strSlno, objDoctor.Docode).ExecuteNonQuery()
                    Next
                    For Each objNurse As DelregNurseDto In objNurses
                        NewCommand(objCon, "INSERT INTO delreg_nurse (drc_slno, nr_slno) VALUES (@p0, @p1)", strSlno, objNurse.NR_SLNO).ExecuteNonQuery()
                    Next
                    objTran.Commit()
                End Using
                Return True
            Catch ex As Exception
                ' Logs under the name Store with an empty user and page. The exception is not
                ' passed on, so callers learn only False.
                Dim objGenFun As New GenFunction()
                objGenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Runs on the caller's connection and so inside the caller's transaction. A serial with no
        ''' links deletes nothing here.
        ''' </summary>
        Private Shared Sub DeleteLinks(ByVal objCon As NpgsqlConnection, ByVal strDrSlno As String)
            NewCommand(objCon, "DELETE FROM delreg_doctor WHERE drc_slno = @p0", strDrSlno).ExecuteNonQuery()
            NewCommand(objCon, "DELETE FROM delreg_nurse WHERE drc_slno = @p0", strDrSlno).ExecuteNonQuery()
        End Sub

        ''' <summary>Removes record strDrSlno and its links; False where the database refuses it.</summary>
        Public Function Delete(ByVal strDrSlno As String) As Boolean
            Try
                Using objCon As NpgsqlConnection = OpenConnection(), objTran As NpgsqlTransaction = objCon.BeginTransaction()
                    ' The links are removed before the register row, all in one transaction. An
                    ' unknown serial deletes nothing and still returns True.
                    DeleteLinks(objCon, strDrSlno)
                    NewCommand(objCon, "DELETE FROM delreg WHERE drc_slno = @p0", strDrSlno).ExecuteNonQuery()
                    objTran.Commit()
                End Using
                Return True
            Catch ex As Exception
                Dim objGenFun As New GenFunction()
                objGenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function
    End Class
End Namespace
