Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    Public Class InPatientBLL

        ''' <summary>The banner of one in-patient: name, gender, age, admission, station, bed and doctor.</summary>
        Public Function GetInPatientInfo(ByVal sIpNo As String) As DataTable
            ' age() counts from birth_date to today and date_part splits the interval, so someone
            ' aged 2 years, 3 months and 5 days gives YearAge 2, MonthAge 3 and DayAge 5. The
            ' inner join drops an in-patient whose outlet has no nursing_station row.
            Dim sSql As String =
                "SELECT ip.admit_date AS ""AdmitDate"", ip.gender AS ""Gender"", " &
                " date_part('year', age(ip.birth_date))::int AS ""YearAge"", date_part('month', age(ip.birth_date))::int AS ""MonthAge"", " &
                " date_part('day', age(ip.birth_date))::int AS ""DayAge"", ip.patient_name AS ""PatientName"", ns.station_name AS ""NursingStation"", " &
                " ip.bed_no AS ""BedNo"", ip.room_type AS ""RoomType"", ip.bed_code AS ""BedCode"", ip.room_desc AS ""RMC_DESC"", ip.doctor_name AS ""DoctorName"" " &
                "FROM inpatient ip JOIN nursing_station ns ON ns.outlet_code = ip.outlet_code WHERE ip.ip_no = @ipno"
            ' The page reads Rows(0) of this table, so one row per in-patient number is expected.
            Return DataAccess.GetDataTable(sSql, New NpgsqlParameter("ipno", sIpNo))
        End Function
    End Class
End Namespace
