Imports System.Globalization
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' A nurse's browser on the Drug Marking page: signs in through the sign-in page, keeps the
''' session cookie and posts the form fields the page holds, as a browser posts them.
''' </summary>
Public Class PageClient
    ''' <summary>
    ''' Every request builds on this base: sign-in, the Drug Marking page and its page methods.
    ''' </summary>
    Public Shared ReadOnly SiteUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    ''' <summary>
    ''' Format of each row's hidden scheduled time: day first, then a 12-hour clock with an AM/PM
    ''' marker, parsed with the invariant culture.
    ''' </summary>
    Public Const DateFormat As String = "dd/MM/yyyy hh:mm:ss tt"

    Private ReadOnly _client As HttpClient
    Private _url As String
    Public Property Html As String

    Public Sub New(Optional ByVal sUser As String = "nurse1")
        ' Each instance gets its own cookie container, so two PageClients are two separate
        ' sessions.
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
        ' Passing Nothing skips sign-in and leaves an anonymous client. Otherwise the password is
        ' the user name, and the sign-in reply becomes Html.
        If sUser IsNot Nothing Then
            Send(SiteUrl & "/Login.aspx", New Dictionary(Of String, String) From {{"UserName", sUser}, {"Password", sUser}})
        End If
    End Sub

    Public Sub Open(ByVal sQuery As String)
        ' Open must come first, because Submit, Click and Save post back to _url with fields read
        ' from this Html.
        _url = SiteUrl & "/NS/DrugMarking.aspx?" & sQuery
        Html = _client.GetStringAsync(_url).Result
    End Sub

    ''' <summary>Posts the form with the given fields changed; Nothing leaves a field out.</summary>
    Public Sub Submit(ByVal ParamArray changes() As String)
        ' The fields come from the last response, so each postback carries that page's hidden
        ' state.
        Dim fields As Dictionary(Of String, String) = FormFields()
        ' Changes are read as name/value pairs; an odd count runs past the end at i + 1 and
        ' throws.
        For i As Integer = 0 To changes.Length - 1 Step 2
            If changes(i + 1) Is Nothing Then fields.Remove(changes(i)) Else fields(changes(i)) = changes(i + 1)
        Next
        Send(_url, fields)
    End Sub

    Public Sub Filter(ByVal sRadio As String)
        ' Imitates an auto-postback radio: selects the value in GridFilter and names it as the
        ' event target.
        Submit("GridFilter", sRadio, "__EVENTTARGET", sRadio)
    End Sub

    Public Sub Click(ByVal sRow As String, ByVal sButton As String, ByVal ParamArray changes() As String)
        ' Image buttons post click coordinates as name.x and name.y, e.g. row$btn.x=5. FormFields
        ' skips image inputs, so only this button counts as clicked. It is appended last, so it
        ' overrides any caller pair with the same name.
        Submit(changes.Concat({sRow & "$" & sButton & ".x", "5", sRow & "$" & sButton & ".y", "5"}).ToArray())
    End Sub

    Public Sub Save(ByVal ParamArray changes() As String)
        ' Appended after the caller's changes, so a caller's __EVENTTARGET is overwritten with
        ' btSave.
        Submit(changes.Concat({"__EVENTTARGET", "btSave"}).ToArray())
    End Sub

    Private Sub Send(ByVal sUrl As String, ByVal fields As Dictionary(Of String, String))
        Dim body As String = String.Join("&", fields.Select(Function(f) HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value)))
        ' The body is read whatever the status code; redirects are followed by default, so Html
        ' holds the final page.
        Dim response As HttpResponseMessage = _client.PostAsync(sUrl, New StringContent(body, Text.Encoding.UTF8, "application/x-www-form-urlencoded")).Result
        Html = response.Content.ReadAsStringAsync().Result
    End Sub

    ''' <summary>What the browser posts: enabled inputs, checked boxes and radios, text areas.</summary>
    Public Function FormFields() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim attrs As Dictionary(Of String, String) = Attributes(tag.Value)
            Dim sType As String = If(attrs.ContainsKey("type"), attrs("type"), "text")
            ' Button-like inputs are left out because a browser sends them only when clicked.
            If Not attrs.ContainsKey("name") OrElse attrs.ContainsKey("disabled") OrElse sType = "image" OrElse sType = "submit" OrElse sType = "button" Then Continue For
            If (sType = "checkbox" OrElse sType = "radio") AndAlso Not attrs.ContainsKey("checked") Then Continue For
            ' A later input with the same name overwrites an earlier one; in a radio group only
            ' the checked one reaches here.
            fields(attrs("name")) = If(attrs.ContainsKey("value"), attrs("value"), "on")
        Next
        ' Singleline lets content span lines, and the lazy match stops at the first closing tag. A
        ' textarea without a name throws KeyNotFoundException.
        For Each area As Match In Regex.Matches(Html, "<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            fields(Attributes(area.Groups(1).Value)("name")) = HttpUtility.HtmlDecode(area.Groups(2).Value)
        Next
        Return fields
    End Function

    Private Shared Function Attributes(ByVal sTag As String) As Dictionary(Of String, String)
        ' Only name="value" pairs in double quotes are captured, so a bare attribute such as
        ' disabled is not seen. A repeated attribute in one tag makes ToDictionary throw.
        Return Regex.Matches(sTag, "([\w$:-]+)=""([^""]*)""").Cast(Of Match)().ToDictionary(Function(m) m.Groups(1).Value.ToLower, Function(m) HttpUtility.HtmlDecode(m.Groups(2).Value))
    End Function

    Public Function Value(ByVal sName As String) As String
        Dim sResult As String = Nothing
        ' Unsent fields, such as unchecked or disabled ones, give Nothing; the page is re-parsed
        ' on every call.
        FormFields().TryGetValue(sName, sResult)
        Return sResult
    End Function

    ''' <summary>The row prefixes (rptr_DrugMarking$ctlNN) of the listed doses, in list order.</summary>
    Public Function Rows() As List(Of String)
        Return Regex.Matches(Html, "name=""(rptr_DrugMarking\$ctl\d+)\$hdnPdcSlno""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Public Function Scheduled(ByVal sRow As String) As DateTime
        ' Throws if the field is missing or in another format.
        Return DateTime.ParseExact(Value(sRow & "$hdnDrugTime"), DateFormat, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The row of prescription iPdc scheduled nearest to now plus iMinutes.</summary>
    Public Function Row(ByVal iPdc As Integer, ByVal iMinutes As Integer) As String
        ' Example: doses at 08:00 and 14:00, now 10:00, iMinutes 180; the target is 13:00, the
        ' distances are 300 and 60, so the 14:00 row wins. First throws if no row matches.
        Return Rows().Where(Function(r) Value(r & "$hdnPdcSlno") = iPdc.ToString).
            OrderBy(Function(r) Math.Abs((Scheduled(r) - DateTime.Now.AddMinutes(iMinutes)).TotalMinutes)).First()
    End Function

    Public Function PageMethod(ByVal sMethod As String, ByVal sUser As String, ByVal sPwd As String) As String
        Dim body As New StringContent("{""UserName"":""" & sUser & """,""Pwd"":""" & sPwd & """}", Text.Encoding.UTF8, "application/json")
        ' Regex.Unescape turns JSON escapes such as \" back into characters, so tests can search
        ' the raw reply text.
        Return Regex.Unescape(_client.PostAsync(SiteUrl & "/NS/DrugMarking.aspx/" & sMethod, body).Result.Content.ReadAsStringAsync().Result)
    End Function

    ''' <summary>One value read straight from the database, to see what a save stored.</summary>
    Public Shared Function Stored(ByVal sColumn As String, ByVal iPdc As Integer, ByVal dtScheduled As DateTime) As String
        Using conn As New Npgsql.NpgsqlConnection(If(Environment.GetEnvironmentVariable("DB_CONNECTION"), "Host=127.0.0.1;Database=drugmarking;Username=drugmarking;Password=drugmarking"))
            conn.Open()
            ' Casting the column to text returns any type as a string.
            Using cmd As New Npgsql.NpgsqlCommand("SELECT " & sColumn & "::text FROM drug_schedule WHERE pdc_slno = @p AND ptd_datetime = @t", conn)
                cmd.Parameters.AddWithValue("p", iPdc)
                cmd.Parameters.AddWithValue("t", dtScheduled)
                ' No row gives Nothing and a NULL gives DBNull; Convert.ToString turns both into
                ' an empty string.
                Return Convert.ToString(cmd.ExecuteScalar())
            End Using
        End Using
    End Function
End Class
