Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' A user whose credentials matched; UserCode stays empty when they did not.
    ''' </summary>
    Public Class UserProfileDto
        Public Property UserCode As String = ""
        Public Property UserName As String
        Public Property OutletCode As String
        Public Property HoCode As String
    End Class
End Namespace
