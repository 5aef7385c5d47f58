Imports System.Net
Imports System.Net.Http

''' <summary>
''' A browser's view of the running demo site (DEMO_URL, started by the test command): it keeps
''' its cookies, reads pages and posts forms back with their hidden fields, as a browser does.
''' </summary>
Public Class Site
    Private ReadOnly m_client As HttpClient
    Public Shared ReadOnly BaseUrl As String =
        If(Environment.GetEnvironmentVariable("DEMO_URL"), "http://127.0.0.1:8080").TrimEnd("/"c)

    ''' <summary>The page last read, and its address.</summary>
    Public Property Html As String
    Public Property Url As String

    Public Sub New()
        m_client = New HttpClient(New HttpClientHandler() With {.CookieContainer = New CookieContainer()})
    End Sub

    Public Function Open(ByVal path As String) As String
        Url = BaseUrl & path
        Return Answer(m_client.GetAsync(Url).Result)
    End Function

    Private Function Answer(ByVal response As HttpResponseMessage) As String
        Html = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, Url & " answered " & CInt(response.StatusCode) & ": " & Html)
        Return Html
    End Function

    ''' <summary>The form's hidden fields and the inputs given.</summary>
    Private Function Form(ByVal inputs As IDictionary(Of String, String)) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            fields(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        For Each pair In inputs
            fields(pair.Key) = pair.Value
        Next
        Return fields
    End Function

    Public Function Post(ByVal inputs As IDictionary(Of String, String)) As String
        Return Answer(PostForm(Form(inputs)))
    End Function

    Private Function PostForm(ByVal fields As Dictionary(Of String, String)) As HttpResponseMessage
        Return m_client.PostAsync(Url, New FormUrlEncodedContent(fields)).Result
    End Function

    ''' <summary>Clicks the link that posts back with this argument, as __doPostBack does.</summary>
    Public Function Click(ByVal argument As String) As String
        Dim m As Match = Regex.Match(Html, "__doPostBack\(&#39;([^&]+)&#39;,&#39;" & Regex.Escape(argument) & "&#39;\)")
        Assert.True(m.Success, "no link posts back " & argument)
        Return Post(New Dictionary(Of String, String) From {
            {"__EVENTTARGET", m.Groups(1).Value}, {"__EVENTARGUMENT", argument}})
    End Function

    ''' <summary>The status a page answers with.</summary>
    Public Function StatusOf(ByVal path As String) As Integer
        Return CInt(m_client.GetAsync(BaseUrl & path).Result.StatusCode)
    End Function

    ''' <summary>
    ''' Sends a client callback with the form's fields, as the page's script (WebForm_DoCallback)
    ''' does, and returns the answer; the page stays as it was.
    ''' </summary>
    Public Function Callback(ByVal parameter As String) As String
        Dim page As String = Html
        Dim target As String = Regex.Match(Html, "WebForm_DoCallback\('([^']+)'").Groups(1).Value
        Dim answer As String = Post(New Dictionary(Of String, String) From {{"__CALLBACKID", target}, {"__CALLBACKPARAM", parameter}})
        Html = page
        Return answer
    End Function

    ''' <summary>Presses the submit button whose ID ends with id, with the inputs given.</summary>
    Public Function Press(ByVal id As String, Optional ByVal inputs As Dictionary(Of String, String) = Nothing) As String
        Dim m As Match = Regex.Match(Html, "<input type=""submit"" name=""([^""]+)"" value=""([^""]*)"" id=""[^""]*" & id & """")
        Assert.True(m.Success, "no button " & id)
        inputs = If(inputs, New Dictionary(Of String, String))
        inputs(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Return Post(inputs)
    End Function

    ''' <summary>The name of the input or list whose ID ends with id.</summary>
    Public Function FieldName(ByVal id As String) As String
        Return Regex.Match(Html, "name=""([^""]+)""[^>]*id=""[^""]*" & id & """").Groups(1).Value
    End Function

    ''' <summary>Picks a value in the auto-posting list whose ID ends with id.</summary>
    Public Function Pick(ByVal id As String, ByVal value As String) As String
        Return Post(New Dictionary(Of String, String) From {{FieldName(id), value}, {"__EVENTTARGET", FieldName(id)}})
    End Function

    ''' <summary>The opening tag of the element whose ID ends with id.</summary>
    Public Function Tag(ByVal id As String) As String
        Dim m As Match = Regex.Match(Html, "<[^<>]* id=""[^""]*" & id & """[^>]*>")
        Assert.True(m.Success, "no element " & id)
        Return m.Value
    End Function

    ''' <summary>The markup from the element whose ID ends with "_" and id to its first closing tagName.</summary>
    Public Function Element(ByVal id As String, ByVal tagName As String) As String
        Return Regex.Match(Html, "id=""\w+_" & id & """.*?</" & tagName & ">", RegexOptions.Singleline).Value
    End Function

    ''' <summary>The text of the element whose ID ends with id.</summary>
    Public Function Text(ByVal id As String) As String
        Return Regex.Match(Html, " id=""[^""]*" & id & """[^>]*>([^<]*)<").Groups(1).Value
    End Function

    ''' <summary>The data-path of each item under the given path, in order.</summary>
    Public Function Children(ByVal path As String) As List(Of String)
        Dim found As New List(Of String)
        For Each m As Match In Regex.Matches(Html, "data-path=""" & Regex.Escape(path) & "/([^/""]+)""")
            found.Add(m.Groups(1).Value)
        Next
        Return found
    End Function

    ''' <summary>The class attribute of the item whose data-path is path.</summary>
    Public Function ItemClass(ByVal path As String) As String
        Dim m As Match = Regex.Match(Html, "class=""([^""]*)"" data-path=""" & Regex.Escape(path) & """")
        Assert.True(m.Success, "no item " & path)
        Return m.Groups(1).Value
    End Function
End Class
