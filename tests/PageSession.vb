Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' One browser session on the BG application page, served by start-site.sh: it keeps its own cookies
''' and posts the form back with every field's current value, as a browser does.
''' </summary>
Public Class PageSession
    ''' <summary>
    ''' This is the BG application page on the site that start-site.sh serves locally.
    ''' </summary>
    Public Const PageUrl As String = "http://127.0.0.1:8080/BG/BGApplication.aspx"
    ''' <summary>
    ''' Controls inside the content placeholder post under this name prefix. Their HTML ids use the
    ''' same path joined by underscores, as "ctl00_CPH_HelpDesk_".
    ''' </summary>
    Public Const Prefix As String = "ctl00$CPH_HelpDesk$"

    ''' <summary>
    ''' The cookie container keeps the session cookie between requests, so one PageSession stays one
    ''' server session. With redirects off, a redirect's target is kept in Location instead of being
    ''' loaded.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False})
    ''' <summary>
    ''' Posts go back to the address last opened, so a select-mode query string stays on every
    ''' postback.
    ''' </summary>
    Private url As String
    Public Property Html As String
    Public Property Location As String

    Public Function Open(Optional ByVal query As String = "") As String
        url = PageUrl & query
        Return Receive(client.GetAsync(url).Result)
    End Function

    ''' <summary>Posts the form back with the given fields changed, by a button or by a postback target.</summary>
    Public Function Post(ByVal changes As IDictionary(Of String, String), Optional ByVal button As String = Nothing, Optional ByVal target As String = Nothing, Optional ByVal argument As String = "") As String
        ' The post starts from the last response's fields, hidden state included. So Open must
        ' come first: until then Html is Nothing, and the regex calls in Fields throw.
        Dim form As Dictionary(Of String, String) = Fields()
        For Each change In changes
            form(Prefix & change.Key) = change.Value
        Next
        ' Fields leaves out every submit input. So the named button is the only one sent, as a
        ' browser sends only the button that was clicked.
        If button IsNot Nothing Then form(Prefix & button) = button
        If target IsNot Nothing Then
            ' These are the hidden fields that ASP.NET's script postback fills in. The target gets
            ' the same prefix as field names.
            form("__EVENTTARGET") = Prefix & target
            form("__EVENTARGUMENT") = argument
        End If
        Return Receive(client.PostAsync(url, New FormUrlEncodedContent(form)).Result)
    End Function

    Public Function Post(Optional ByVal button As String = Nothing) As String
        Return Post(New Dictionary(Of String, String), button)
    End Function

    Private Function Receive(ByVal response As HttpResponseMessage) As String
        ' Every response resets Location. It is Nothing unless the response carries a Location
        ' header.
        Location = If(response.Headers.Location Is Nothing, Nothing, response.Headers.Location.ToString())
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>The values the form would post now: enabled inputs, checked radios, text areas, selected options.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input ([^>]*)>")
            Dim attributes As String = input.Groups(1).Value
            Dim name As Match = Regex.Match(attributes, "name=""([^""]*)""")
            Dim type As String = Regex.Match(attributes, "type=""([^""]*)""").Groups(1).Value
            If Not name.Success OrElse attributes.Contains("disabled=") Then Continue For
            ' AndAlso binds tighter than OrElse, so this skips unchecked radio buttons and every
            ' submit or image input.
            If type = "radio" AndAlso Not attributes.Contains("checked=") OrElse type = "submit" OrElse type = "image" Then Continue For
            ' An input with no value attribute gets "", because a failed match's group value is
            ' empty.
            form(name.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(attributes, "value=""([^""]*)""").Groups(1).Value)
        Next
        ' One line break straight after the opening tag is dropped, as browsers drop it from a
        ' text area's value.
        For Each area As Match In Regex.Matches(Html, "<textarea [^>]*name=""([^""]*)""[^>]*>\r?\n?(.*?)</textarea>", RegexOptions.Singleline)
            form(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        For Each list As Match In Regex.Matches(Html, "<select [^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' An option is read only if its tag holds exactly a value attribute, optionally
            ' preceded by selected="selected".
            Dim options As MatchCollection = Regex.Matches(list.Groups(2).Value, "<option( selected=""selected"")? value=""([^""]*)"">")
            If options.Count = 0 Then Continue For
            ' The first option is the default. The last option marked selected overrides it, and a
            ' list with no options is not posted at all.
            form(list.Groups(1).Value) = options(0).Groups(2).Value
            For Each opt As Match In options
                If opt.Groups(1).Success Then form(list.Groups(1).Value) = opt.Groups(2).Value
            Next
        Next
        Return form
    End Function

    Public Function Field(ByVal name As String) As String
        Dim value As String = Nothing
        Fields().TryGetValue(Prefix & name, value)
        Return value
    End Function

    ''' <summary>The text of the option selected in a list.</summary>
    Public Function SelectedText(ByVal name As String) As String
        ' If no option is marked selected, this gives the first option's text. If the list isn't
        ' on the page, it gives "".
        Dim list As String = Regex.Match(Html, "<select [^>]*id=""ctl00_CPH_HelpDesk_" & name & """.*?</select>", RegexOptions.Singleline).Value
        Dim selected As Match = Regex.Match(list, "<option selected=""selected"" value=""[^""]*"">([^<]*)<")
        Return If(selected.Success, selected.Groups(1).Value, Regex.Match(list, "<option [^>]*>([^<]*)<").Groups(1).Value)
    End Function

    Public Function IsDisabled(ByVal id As String) As Boolean
        ' If no input has this id, the match is empty and the result is False.
        Return Regex.Match(Html, "<input [^>]*id=""ctl00_CPH_HelpDesk_" & id & """[^>]*>").Value.Contains("disabled=")
    End Function

    ''' <summary>The message of the alert the page shows when it loads, or Nothing.</summary>
    Public Function Alert() As String
        Dim shown As Match = Regex.Match(Html, "alert\(""(.*?)""\);")
        Return If(shown.Success, Regex.Unescape(shown.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The grid's rows: application id, then the text of each column after the select link.</summary>
    Public Function GridRows() As List(Of String())
        Dim rows As New List(Of String())
        ' Each row starts at its select link's bgid and takes the seven plain-text cells after
        ' that link's cell. So a row reads as id, applicant name, sanction date, expiry date, BG
        ' No, BG type, beneficiary and amount, and r(4) is the BG No.
        For Each row As Match In Regex.Matches(Html, "bgid=(\d+)&.*?</td>((?:<td>[^<]*</td>){7})", RegexOptions.Singleline)
            Dim cells As New List(Of String) From {row.Groups(1).Value}
            For Each cell As Match In Regex.Matches(row.Groups(2).Value, "<td>([^<]*)</td>")
                cells.Add(WebUtility.HtmlDecode(cell.Groups(1).Value))
            Next
            rows.Add(cells.ToArray())
        Next
        Return rows
    End Function
End Class
