Imports System.Net
Imports System.Text.RegularExpressions

' A signed-in user's browser for the page: keeps the session cookie and posts the form back as a browser would.
Public Class WebForm

    Public Const Site As String = "http://localhost:8080/"
    ''' <summary>
    ''' Every request shares this container, so the session cookie set at login is sent with each
    ''' later page and page-method call.
    ''' </summary>
    Private ReadOnly cookies As New CookieContainer
    Public Html As String
    ''' <summary>
    ''' Every Send sets this from the response's Location header, and it is Nothing when there is
    ''' none. Since redirects aren't followed, it shows where a post would have sent the browser.
    ''' </summary>
    Public Location As String
    Public ReadOnly Fields As New Dictionary(Of String, String)
    Public ReadOnly Buttons As New Dictionary(Of String, String)

    Public Shared Function SignedIn(Optional outletCode As String = "C1") As WebForm
        Dim form As New WebForm
        ' Logs in first so the cookie holds the session, then loads the kit production page. The
        ' default outlet C1 is the CSSD outlet in TestData.
        form.Send("Login.aspx", "UserCode=U1&UserName=Nurse&HoCode=H1&OutletCode=" & outletCode)
        form.Open()
        Return form
    End Function

    Public Sub Open()
        Read(Send("CSSD/KitProduction.aspx"))
    End Sub

    Public Function Send(path As String, Optional body As String = Nothing, Optional contentType As String = "application/x-www-form-urlencoded") As String
        Dim request = CType(WebRequest.Create(Site & path), HttpWebRequest)
        request.CookieContainer = cookies
        request.AllowAutoRedirect = False
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = contentType
            Dim bytes = Text.Encoding.UTF8.GetBytes(body)
            request.GetRequestStream().Write(bytes, 0, bytes.Length)
        End If
        ' A redirect comes back as the response itself. GetResponse throws WebException on an
        ' error status, so a failing page surfaces as an exception in the test.
        Using response = CType(request.GetResponse(), HttpWebResponse), reader As New IO.StreamReader(response.GetResponseStream())
            Location = response.Headers("Location")
            Return reader.ReadToEnd()
        End Using
    End Function

    ' A page method's answer, the "d" of its JSON.
    Public Function PageMethod(method As String, json As String) As String
        Dim answer = Send("CSSD/KitProduction.aspx/" & method, json, "application/json; charset=utf-8")
        Return Regex.Unescape(Regex.Match(answer, "^\{""d"":""(.*)""\}$", RegexOptions.Singleline).Groups(1).Value)
    End Function

    Private Sub Read(page As String)
        Html = page
        ' Each read replaces the previous page's state. Buttons are kept apart from Fields so that
        ' a post carries only the clicked one, as a browser does.
        Fields.Clear()
        Buttons.Clear()
        For Each tag As Match In Regex.Matches(page, "<input\s[^>]*>")
            Dim attrs = Attributes(tag.Value)
            If Not attrs.ContainsKey("name") Then Continue For
            Dim type = If(attrs.ContainsKey("type"), attrs("type"), "text")
            If type = "submit" OrElse type = "image" OrElse type = "button" Then
                Buttons(attrs("name")) = If(attrs.ContainsKey("value"), attrs("value"), "")
                Continue For
            End If
            ' Unchecked boxes post nothing, and a checked box without a value posts "on".
            If type = "checkbox" AndAlso Not attrs.ContainsKey("checked") Then Continue For
            Fields(attrs("name")) = If(attrs.ContainsKey("value"), attrs("value"), If(type = "checkbox", "on", ""))
        Next
        For Each sel As Match In Regex.Matches(page, "<select\s[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim opt = Regex.Match(sel.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            ' With no selected option, the first option is used, which is the value a browser
            ' would post.
            If Not opt.Success Then opt = Regex.Match(sel.Groups(2).Value, "<option[^>]*value=""([^""]*)""")
            If opt.Success Then Fields(sel.Groups(1).Value) = WebUtility.HtmlDecode(opt.Groups(1).Value)
        Next
    End Sub

    Private Shared Function Attributes(tag As String) As Dictionary(Of String, String)
        Dim attrs As New Dictionary(Of String, String)
        ' Only double-quoted attributes are read. Names are lower-cased, and a repeated attribute
        ' keeps its last value.
        For Each m As Match In Regex.Matches(tag, "([\w-]+)=""([^""]*)""")
            attrs(m.Groups(1).Value.ToLowerInvariant()) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return attrs
    End Function

    ' The page's field of this name, else the repeater footer's (its last row).
    Public Function Field(id As String) As String
        Return If(Fields.ContainsKey(id) OrElse Buttons.ContainsKey(id), id, Footer(id))
    End Function

    Public Function Footer(id As String) As String
        ' Fields' names come before buttons', and Last picks the final match, the footer row. It
        ' throws InvalidOperationException when no name ends in $id.
        Return Fields.Keys.Concat(Buttons.Keys).Last(Function(k) k.EndsWith("$" & id))
    End Function

    Public Sub SetFields(ParamArray pairs() As String)
        ' Arguments come as name, value pairs, and an odd count throws on the missing value.
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Fields(Field(pairs(i))) = pairs(i + 1)
        Next
    End Sub

    Public Sub SetFooter(ParamArray pairs() As String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Fields(Footer(pairs(i))) = pairs(i + 1)
        Next
    End Sub

    ' Posts the form back as a click on the named control: a submit button, an image button (name.x),
    ' or a control that posts back through __doPostBack.
    Public Sub Click(name As String, Optional kind As String = "submit")
        ' The click's extra keys go only into this copy, not into Fields.
        Dim post As New Dictionary(Of String, String)(Fields)
        Select Case kind
            Case "submit" : post(name) = "x"
            Case "image" : post(name & ".x") = "5" : post(name & ".y") = "5"
            Case Else : post("__EVENTTARGET") = name
        End Select
        ' The answer is parsed in turn, so Fields and Buttons describe the page after the
        ' postback.
        Read(Send("CSSD/KitProduction.aspx", String.Join("&", post.Select(Function(p) WebUtility.UrlEncode(p.Key) & "=" & WebUtility.UrlEncode(p.Value)))))
    End Sub

    ' The names of the ingredient rows' controls with this id, in row order.
    Public Function Rows(id As String) As String()
        ' The id goes into the pattern unescaped. Take(RowCount) keeps one name per row: with 2
        ' rows and a third match, the third is dropped.
        Return Fields.Keys.Concat(Buttons.Keys).Where(Function(k) Regex.IsMatch(k, "^rptItemSelection\$ctl\d+\$" & id & "$")).Take(RowCount).ToArray()
    End Function

    Public ReadOnly Property RowCount As Integer
        Get
            Return Fields.Keys.Where(Function(k) k.EndsWith("$hidItemSlno")).Count()
        End Get
    End Property

    Public Function Shows(message As String) As Boolean
        ' The message must match the rendered script text exactly, quotes included, as a Warning
        ' or Info call.
        Return Html.Contains("ShowError('Warning','" & message & "')") OrElse Html.Contains("ShowError('Info','" & message & "')")
    End Function

End Class
