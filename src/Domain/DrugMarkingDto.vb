Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' One scheduled dose as the nurse leaves it on the page, to be stored.
    ''' </summary>
    Public Class DrugMarkingDto
        Public Property MarkedUser As String
        Public Property UserCode As String
        Public Property DrgMrkSlno As Integer
        Public Property ipNo As String
        ''' <summary>
        ''' The dose's scheduled time; together with DrgMrkSlno it picks the drug_schedule row in
        ''' MarkDrugToPatient.
        ''' </summary>
        Public Property dateTime As DateTime
        Public Property itemCode As String
        ''' <summary>
        ''' "Y" means given, "R" rejected, and anything else not given; the value is stored as
        ''' ptc_given.
        ''' </summary>
        Public Property Marked As String
        Public Property Omit As String
        ''' <summary>
        ''' The omission flag as first loaded. Omission time and user are stamped only when Omit is
        ''' "Y" and this flag is not.
        ''' </summary>
        Public Property OmitOld As String
        Public Property DblVerifReq As String
        Public Property ControlledDrug As String
        Public Property DblVerifChked As String
        Public Property DblVerifUserCode As String
        Public Property ExternalMedicineCode As Integer
        Public Property RemarkChanged As Boolean
        Public Property PtcGivenRemarks As String
        ''' <summary>
        ''' Left at its default when no other time was entered, in which case the save stores the
        ''' scheduled time.
        ''' </summary>
        Public Property GivenTime As DateTime
    End Class
End Namespace
