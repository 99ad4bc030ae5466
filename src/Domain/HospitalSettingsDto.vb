Namespace Cylaza.Mediware.CAS.Domain
    Public Class HospitalSettingsDto
        ''' <summary>
        ''' The raw auto_drug_schedule value, which the page copies into hdnAutoDrugSchedule on
        ''' first load.
        ''' </summary>
        Public Property AutoDrugSChedule As String
    End Class
End Namespace
