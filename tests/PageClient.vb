''' <summary>
''' A browser's part for the tests: keeps the session cookie, signs in through the stand-in,
''' GETs the page and posts it back with its own fields and the clicked button.
''' </summary>
Public Class PageClient

    Private Const PagePath As String = "/Insurance/Ins_AddProcRequest.aspx"
    Private ReadOnly baseUrl As String
    Private ReadOnly cookies As New CookieContainer
    Public Html As String

    Public Sub New(ByVal fixture As AppFixture)
        baseUrl = fixture.BaseUrl
    End Sub

    Public Function Send(ByVal path As String, Optional ByVal form As String = Nothing, Optional ByVal follow As Boolean = True) As HttpWebResponse
        Dim request = CType(WebRequest.Create(baseUrl & path), HttpWebRequest)
        request.CookieContainer = cookies
        request.AllowAutoRedirect = follow
        If form IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using writer As New StreamWriter(request.GetRequestStream())
                writer.Write(form)
            End Using
        End If
        Return CType(request.GetResponse(), HttpWebResponse)
    End Function

    Public Function Open() As String
        Return Read(Send(PagePath))
    End Function

    ''' <summary>The values the form posts, as a browser would post them (no buttons).</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim type = Attribute(input.Value, "type"), name = Attribute(input.Value, "name")
            If name Is Nothing OrElse type = "submit" OrElse type = "button" OrElse (type = "radio" AndAlso Attribute(input.Value, "checked") Is Nothing) Then Continue For
            values(name) = If(Attribute(input.Value, "value"), "")
        Next
        Return values
    End Function

    ''' <summary>Posts the page back as the browser would, with the fields changed as given.</summary>
    Public Function Click(ByVal button As String, ParamArray changes() As String) As String
        Dim fields As Dictionary(Of String, String) = Me.Fields()
        For i = 0 To changes.Length - 1 Step 2
            fields(changes(i)) = changes(i + 1)
        Next
        fields(button) = Attribute(Regex.Match(Html, "<input[^>]*name=""" & button & """[^>]*>").Value, "value")
        Return Read(Send(PagePath, String.Join("&", fields.Select(Function(f) f.Key & "=" & Uri.EscapeDataString(f.Value)))))
    End Function

    Private Function Read(ByVal response As HttpWebResponse) As String
        Using reader As New StreamReader(response.GetResponseStream())
            Html = reader.ReadToEnd()
        End Using
        Return Html
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found = Regex.Match(tag, "\b" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The text of the element with that id.</summary>
    Public Function Text(ByVal id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Html, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value).Trim()
    End Function

    ''' <summary>The visit numbers of the listed grid rows.</summary>
    Public Function Visits() As String()
        Return Regex.Matches(Html, "id=""hdn_visit"">([^<]*)<").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

End Class
