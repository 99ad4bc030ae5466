Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    Public Class UserProfileBLL

        ''' <summary>The user whose login name and password match; UserCode is empty when none does.</summary>
        Public Function ValidateUser(ByVal sUserName As String, ByVal sPassword As String) As UserProfileDto
            ' UserCode starts as "", so an empty code tells the caller the login failed.
            Dim oUser As New UserProfileDto
            ' Login names match case-insensitively after trimming. crypt(@pwd, password_hash)
            ' hashes the typed password with the salt held in the stored hash, so equal results
            ' mean the password is right. The join also drops users whose outlet has no nursing
            ' station.
            Dim dtUser As DataTable = DataAccess.GetDataTable(
                "SELECT u.user_code, u.user_name, u.outlet_code, ns.ho_code FROM app_user u JOIN nursing_station ns ON ns.outlet_code = u.outlet_code " &
                "WHERE lower(u.login_name) = lower(@login) AND u.password_hash = crypt(@pwd, u.password_hash)",
                New NpgsqlParameter("login", If(sUserName, "").Trim), New NpgsqlParameter("pwd", If(sPassword, "")))
            ' When several rows match, only the first is used.
            If dtUser.Rows.Count > 0 Then
                oUser.UserCode = dtUser.Rows(0)("user_code").ToString
                oUser.UserName = dtUser.Rows(0)("user_name").ToString
                oUser.OutletCode = dtUser.Rows(0)("outlet_code").ToString
                oUser.HoCode = dtUser.Rows(0)("ho_code").ToString
            End If
            Return oUser
        End Function
    End Class
End Namespace
