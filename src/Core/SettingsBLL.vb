Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core
    Public Class SettingsBLL

        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim oSettings As New HospitalSettingsDto
            ' Only the first hospital in ho_code order is read. With no row, AutoDrugSChedule
            ' stays Nothing.
            Dim dtSettings As DataTable = DataAccess.GetDataTable("SELECT auto_drug_schedule FROM hospital_settings ORDER BY ho_code LIMIT 1")
            If dtSettings.Rows.Count > 0 Then
                oSettings.AutoDrugSChedule = dtSettings.Rows(0)("auto_drug_schedule").ToString
            End If
            Return oSettings
        End Function
    End Class
End Namespace
