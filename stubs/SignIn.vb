' Stand-in for the hospital system's sign-in page, which is not part of this code. A plain form
' checks the user name and password with UserProfileBLL.ValidateUser, sets the session values the
' Drug Marking page reads (UserCode, UserName, OutletCode, HoCode) and goes back to ReturnUrl.
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

''' <summary>
''' A ReturnUrl without one leading slash, or with two, becomes the Drug Marking page; a GET or a
''' rejected POST gets a form posting back to Login.aspx with that address.
''' </summary>
Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim sReturnUrl As String = If(context.Request("ReturnUrl"), "")
        If Not sReturnUrl.StartsWith("/") OrElse sReturnUrl.StartsWith("//") Then
            sReturnUrl = VirtualPathUtility.ToAbsolute("~/NS/DrugMarking.aspx")
        End If
        Dim sMessage As String = ""
        If context.Request.HttpMethod = "POST" Then
            Dim objUserBll As New UserProfileBLL
            Dim objUserDto As UserProfileDto = objUserBll.ValidateUser(context.Request.Form("UserName"), context.Request.Form("Password"))
            If Not String.IsNullOrEmpty(objUserDto.UserCode) Then
                context.Session("UserCode") = objUserDto.UserCode
                context.Session("UserName") = objUserDto.UserName
                context.Session("OutletCode") = objUserDto.OutletCode
                context.Session("HoCode") = objUserDto.HoCode
                context.Response.Redirect(sReturnUrl, False)
                Return
            End If
            sMessage = "Invalid user name or password"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body>" &
            "<form method=""post"" action=""Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(sReturnUrl) & """>" &
            "<h3>Sign in</h3><p id=""message"" style=""color: red;"">" & sMessage & "</p>" &
            "<p><label>User <input type=""text"" name=""UserName"" /></label></p>" &
            "<p><label>Password <input type=""password"" name=""Password"" /></label></p>" &
            "<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
    End Sub
End Class
