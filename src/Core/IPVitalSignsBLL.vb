Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    Public Class IPVitalSignsBLL

        ''' <summary>Weights and heights recorded for the in-patient, newest first.</summary>
        Public Function GetLastHeightAndWeightOfPatientFromVitals(ByVal sIpNo As String) As DataTable
            Return DataAccess.GetDataTable("SELECT weight AS ""PtWeight"", height AS ""PtHeight"" FROM vital_signs WHERE ip_no = @ipno ORDER BY vtd_date DESC",
                                           New NpgsqlParameter("ipno", sIpNo))
        End Function

        ''' <summary>
        ''' The newest iCount vitals entries of the in-patient with the recorder's name; a reading
        ''' not taken is 0. sStatus "N" takes the nursing-station entries, which are all entries here.
        ''' </summary>
        Public Function GetDataForNursingStationVitals(ByVal sIpNo As String, ByVal iCount As Integer, ByVal sStatus As String) As DataTable
            Dim sSql As String =
                "SELECT v.vtd_date AS ""VTD_DATE"", u.user_name AS ""USERNAME"", v.temperature AS ""Temperature"", v.farenheat AS ""FarenHeat"", " &
                " v.pulse AS ""Pulse"", v.respiration AS ""Respiration"", v.sbp AS ""SBP"", v.dbp AS ""DBP"", v.spo2 AS ""SPO2"", v.weight AS ""WEIGHT"", " &
                " v.height AS ""HEIGHT"", v.etco2 AS ""ETCO2"", v.pco2 AS ""PCO2"", v.hco3 AS ""HCO3"", v.cvp AS ""CVP"", v.ph AS ""PH"", v.fhs AS ""FHS"", " &
                " v.rbs AS ""RBS"", v.hc AS ""HC"", v.apgar_score AS ""APGAR_SCORE"", v.abdomgirth AS ""ABDOMGIRTH"" " &
                "FROM vital_signs v LEFT JOIN app_user u ON u.user_code = v.user_code WHERE v.ip_no = @ipno ORDER BY v.vtd_date DESC LIMIT @count"
            Return DataAccess.GetDataTable(sSql, New NpgsqlParameter("ipno", sIpNo), New NpgsqlParameter("count", iCount))
        End Function
    End Class
End Namespace
