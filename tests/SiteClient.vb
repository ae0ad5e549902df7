Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' A visitor of the site that ./site.sh test starts on 127.0.0.1: keeps its cookies and the last
''' page, and posts that page's form back as a browser does (multipart, every field it holds).
''' </summary>
Public Class SiteClient
    Public Const Root As String = "http://127.0.0.1:8080/"
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Public Property Html As String
    Public Property Url As String

    ''' <summary>A path in this checkout (the tests run from tests/bin/Debug/net48/).</summary>
    Public Shared Function RepoPath(ByVal ParamArray parts() As String) As String
        Return Path.GetFullPath(Path.Combine({AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."}.Concat(parts).ToArray()))
    End Function

    ''' <summary>Signed in as userCode through the sign-in form, on the page of that DoCode.</summary>
    Public Shared Function SignedIn(ByVal userCode As String, ByVal doCode As String) As SiteClient
        Dim visitor As New SiteClient
        visitor.Open("EMR/PatientEducation.aspx?DoCode=" & doCode)
        visitor.SignIn(userCode)
        Return visitor
    End Function

    Public Sub Open(ByVal relativeUrl As String)
        Send(client.GetAsync(Root & relativeUrl).Result)
    End Sub

    Public Sub SignIn(ByVal userCode As String)
        Send(client.PostAsync(Url, New FormUrlEncodedContent({New KeyValuePair(Of String, String)("UserCode", userCode)})).Result)
    End Sub

    Private Sub Send(ByVal response As HttpResponseMessage)
        Url = response.RequestMessage.RequestUri.ToString()
        Html = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, Html)
    End Sub

    ''' <summary>The value of the form field, or Nothing where the page does not hold it.</summary>
    Public Function Field(ByVal name As String) As String
        Dim value As String = Nothing
        FormFields().TryGetValue(name, value)
        Return value
    End Function

    ''' <summary>The fields that the browser posts: inputs with a value, text areas and the selected options.</summary>
    Public Function FormFields() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim type As String = Attribute(tag.Value, "type")
            If {"submit", "button", "image", "file"}.Contains(type) Then Continue For
            fields(Attribute(tag.Value, "name")) = WebUtility.HtmlDecode(If(Attribute(tag.Value, "value"), ""))
        Next
        For Each tag As Match In Regex.Matches(Html, "<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            fields(Attribute(tag.Groups(1).Value, "name")) = WebUtility.HtmlDecode(tag.Groups(2).Value.TrimStart(vbCr, vbLf))
        Next
        For Each tag As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim options As MatchCollection = Regex.Matches(tag.Groups(2).Value, "<option\b[^>]*>")
            Dim chosen = options.Cast(Of Match).FirstOrDefault(Function(o) o.Value.Contains("selected=")), first = options.Cast(Of Match).FirstOrDefault()
            If first IsNot Nothing Then fields(Attribute(tag.Groups(1).Value, "name")) = Attribute(If(chosen, first).Value, "value")
        Next
        fields.Remove("")
        Return fields
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(found.Success, found.Groups(1).Value, Nothing)
    End Function

    ''' <summary>
    ''' Posts the form back with the changes: __EVENTTARGET for a control that posts through
    ''' __doPostBack, the name and value of a submit button, name.x and name.y of an image button.
    ''' </summary>
    Public Sub PostBack(ByVal changes As Dictionary(Of String, String), Optional ByVal fileName As String = Nothing, Optional ByVal fileContent As String = "")
        Dim fields As Dictionary(Of String, String) = FormFields()
        For Each change In changes
            fields(change.Key) = change.Value
        Next
        Dim content As New MultipartFormDataContent
        For Each posted In fields
            content.Add(New StringContent(posted.Value), posted.Key)
        Next
        If fileName IsNot Nothing Then content.Add(New StringContent(fileContent), "FileUpload1", fileName)
        Dim action As String = WebUtility.HtmlDecode(Attribute(Regex.Match(Html, "<form\b[^>]*>").Value, "action"))
        Send(client.PostAsync(New Uri(New Uri(Url), action), content).Result)
    End Sub

    Public Sub Click(ByVal eventTarget As String, ByVal ParamArray changes() As String)
        PostBack(Pairs(changes, "__EVENTTARGET", eventTarget))
    End Sub

    Public Sub Submit(ByVal button As String, ByVal ParamArray changes() As String)
        PostBack(Pairs(changes, button, Attribute(Regex.Match(Html, "<input\b[^>]*name=""" & button & """[^>]*>").Value, "value")))
    End Sub

    ''' <summary>Name and value pairs, with one more pair.</summary>
    Public Shared Function Pairs(ByVal namesAndValues() As String, ByVal name As String, ByVal value As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String) From {{name, value}}
        For i As Integer = 0 To namesAndValues.Length - 2 Step 2
            result(namesAndValues(i)) = namesAndValues(i + 1)
        Next
        Return result
    End Function
End Class
