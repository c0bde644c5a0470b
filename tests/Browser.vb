' Drives the site as a browser does: a session cookie, GETs, and form posts with the page's
' hidden fields (__VIEWSTATE, __EVENTVALIDATION) and the clicked button.
Public Class Browser
    Public Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const Page As String = "/PharmacyStore/PurchaseClaim.aspx"
    ReadOnly Cookies As New CookieContainer
    Public Html As String, Status As Integer, Location As String
    Public Form As New Dictionary(Of String, String)

    Public Function Send(ByVal path As String, Optional ByVal body As String = Nothing, Optional ByVal type As String = "application/x-www-form-urlencoded") As String
        Dim rq As HttpWebRequest = WebRequest.Create(Site & path)
        rq.CookieContainer = Cookies
        rq.AllowAutoRedirect = False
        If body IsNot Nothing Then
            rq.Method = "POST"
            rq.ContentType = type
            Dim b() As Byte = Text.Encoding.UTF8.GetBytes(body)
            Using s = rq.GetRequestStream() : s.Write(b, 0, b.Length) : End Using
        End If
        Dim rs As HttpWebResponse
        Try
            rs = rq.GetResponse()
        Catch ex As WebException When ex.Response IsNot Nothing
            rs = ex.Response
        End Try
        Status = rs.StatusCode
        Location = rs.Headers("Location")
        Using rd As New IO.StreamReader(rs.GetResponseStream())
            Html = rd.ReadToEnd()
        End Using
        ParseForm()
        Return Html
    End Function

    Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        Dim m = Regex.Match(tag, "\s" & name & "\s*=\s*""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ' Inputs (disabled ones too: the page's partial postbacks send them) and the selected options.
    Sub ParseForm()
        Form = New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim n = Attr(m.Value, "name"), t = If(Attr(m.Value, "type"), "text").ToLower()
            If n IsNot Nothing AndAlso t <> "submit" AndAlso t <> "image" AndAlso t <> "button" Then Form(n) = If(Attr(m.Value, "value"), "")
        Next
        For Each m As Match In Regex.Matches(Html, "<select\b.*?</select>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim opts = Regex.Matches(m.Value, "<option\b[^>]*>", RegexOptions.IgnoreCase).Cast(Of Match)()
            Dim sel = If(opts.FirstOrDefault(Function(o) o.Value.Contains("selected")), opts.FirstOrDefault())
            Form(Attr(m.Value, "name")) = If(sel Is Nothing, "", Attr(sel.Value, "value"))
        Next
    End Sub

    ' Rendered names ending in $id (or equal to id), in page order.
    Public Function Names(ByVal id As String) As List(Of String)
        Return Regex.Matches(Html, "name=""([^""]*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).
            Where(Function(n) n = id OrElse n.EndsWith("$" & id)).Distinct().ToList()
    End Function

    Default Public Property Item(ByVal id As String) As String
        Get
            Return Form(Names(id).Single())
        End Get
        Set(ByVal value As String)
            Form(Names(id).Single()) = value
        End Set
    End Property

    Public Function Values(ByVal id As String) As List(Of String)
        Return Names(id).Select(Function(n) Form(n)).ToList()
    End Function

    Public Function Post(ByVal extra As IEnumerable(Of KeyValuePair(Of String, String)), Optional ByVal path As String = Page) As String
        Dim all = Form.Concat(extra).Select(Function(p) WebUtility.UrlEncode(p.Key) & "=" & WebUtility.UrlEncode(p.Value))
        Return Send(path, String.Join("&", all))
    End Function

    ' Clicks the n-th button (submit or image) whose rendered name ends in $id.
    Public Function Click(ByVal id As String, Optional ByVal n As Integer = 0) As String
        Dim name = Names(id)(n)
        Dim tag = Regex.Match(Html, "<input\b[^>]*name=""" & Regex.Escape(name) & """[^>]*>").Value
        If Attr(tag, "type") = "image" Then
            Return Post({New KeyValuePair(Of String, String)(name & ".x", "5"), New KeyValuePair(Of String, String)(name & ".y", "5")})
        End If
        Return Post({New KeyValuePair(Of String, String)(name, Attr(tag, "value"))})
    End Function

    ' A control that posts back through __doPostBack (the history's Search and Clear).
    Public Function PostBack(ByVal target As String) As String
        Form("__EVENTTARGET") = target
        Form("__EVENTARGUMENT") = ""
        Return Post({})
    End Function

    ' The sign-in stand-in's form: store, user and HO.
    Public Sub SignIn(ByVal store As String)
        Send("/Stubs/SignIn.aspx", "store=" & store & "&user=U001&ho=HO1")
    End Sub

    Public Function Open(ByVal store As String) As Browser
        SignIn(store)
        Send(Page)
        Return Me
    End Function
End Class
