Imports System.Data

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>Admitted patients, as the banner of the back end's pages shows them.</summary>
    Public Class InPatientBLL

        ''' <summary>The admission ipNo with its patient, room and blood group; no row for an unknown admission.</summary>
        Public Function GetInPatientInfo(ByVal ipNo As String) As DataTable
            Return GetTable("SELECT a.admit_date AS AdmitDate, p.pt_sex AS Sex," &
                " date_part('year', age(current_date, p.pt_dob)) AS YearAge," &
                " date_part('month', age(current_date, p.pt_dob)) AS MonthAge," &
                " date_part('day', age(current_date, p.pt_dob)) AS DayAge," &
                " p.pt_name AS PatientName, r.rm_nursingstation AS NursingStation, r.rm_type AS RoomType, r.rmc_desc AS RMC_DESC," &
                " p.pt_spouse AS spouse, b.bgc_desc AS BLOODGROUP, p.ptc_bloodgroup AS PTC_BLOODGROUP" &
                " FROM admission a JOIN patient p ON p.pt_no = a.pt_no JOIN room r ON r.rm_code = a.rm_code" &
                " LEFT JOIN bloodgroup b ON b.bgc_code = p.ptc_bloodgroup WHERE a.ip_no = @p0", ipNo)
        End Function
    End Class
End Namespace
