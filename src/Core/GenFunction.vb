Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core
    Public Class GenFunction

        ''' <summary>
        ''' A request without a signed-in user goes to the hospital system's sign-in page, which
        ''' sends the user back to this address.
        ''' </summary>
        Public Sub CheckSession()
            Dim oContext As HttpContext = HttpContext.Current
            If oContext.Session("UserCode") Is Nothing OrElse oContext.Session("UserCode").ToString = "" Then
                oContext.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(oContext.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>
        ''' Registers a script that runs after the page loads, after a full postback and after a
        ''' partial (UpdatePanel) one. With bOnReady it waits for the document to be ready.
        ''' </summary>
        Public Sub RunScript(ByVal oPage As Page, ByVal sScript As String, ByVal bOnReady As Boolean)
            If bOnReady Then
                sScript = "$(function () { " & sScript & " });"
            End If
            ' Startup scripts are written one after the other, so each one ends its own statement.
            ScriptManager.RegisterStartupScript(oPage, oPage.GetType(), Guid.NewGuid().ToString(), sScript & ";" & vbCrLf, True)
        End Sub

        Public Sub AddToLogFile(ByVal sMessage As String, ByVal ex As Exception, ByVal sUserCode As String, ByVal sModule As String)
            Try
                Dim sPath As String = System.Configuration.ConfigurationManager.AppSettings("LogFilePath")
                If String.IsNullOrEmpty(sPath) Then
                    Exit Sub
                End If
                If HttpContext.Current IsNot Nothing Then
                    sPath = HttpContext.Current.Server.MapPath(sPath)
                End If
                Dim sLine As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & sModule & " " & sUserCode & " " & sMessage
                If ex IsNot Nothing Then
                    sLine = sLine & Environment.NewLine & ex.ToString()
                End If
                File.AppendAllText(sPath, sLine & Environment.NewLine)
            Catch
                ' A log that cannot be written must not stop the page.
            End Try
        End Sub

        Public Function ConvertToDate(ByVal oValue As Object, ByRef dtResult As DateTime, ByVal sFormat As String) As Boolean
            Return DateTime.TryParseExact(Convert.ToString(oValue, CultureInfo.InvariantCulture).Trim, sFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dtResult)
        End Function

        Public Function GetDateString(ByVal oValue As Object, ByVal sFormat As String) As String
            If oValue Is Nothing OrElse IsDBNull(oValue) Then
                Return ""
            End If
            Return CDate(oValue).ToString(sFormat, CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
