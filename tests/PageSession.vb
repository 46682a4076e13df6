''' <summary>
''' Drives cashout_group.aspx over HTTP as a browser without script does: each postback carries
''' the form's fields as the last answer left them, the event's fields and the session cookie.
''' </summary>
Public Class PageSession
    Public Shared ReadOnly Url As String = If(Environment.GetEnvironmentVariable("PAGE_URL"), "http://127.0.0.1:8080/cashout_group.aspx")
    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public Html As String

    Public Sub New()
        Html = Client.GetStringAsync(Url).Result
    End Sub

    ''' <summary>The form's fields as the last answer left them: hidden and text inputs, and each list's choice.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim Form As New Dictionary(Of String, String)
        For Each Tag As Match In Regex.Matches(Html, "<input [^>]*>")
            If Regex.IsMatch(Tag.Value, "type=""(hidden|text)""") Then Form(Attr(Tag.Value, "name")) = Attr(Tag.Value, "value")
        Next
        For Each List As Match In Regex.Matches(Html, "<select name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim Chosen As Match = Regex.Match(List.Groups(2).Value, "selected=""selected"" value=""([^""]*)""")
            Form(List.Groups(1).Value) = If(Chosen.Success, Chosen, Regex.Match(List.Groups(2).Value, "value=""([^""]*)""")).Groups(1).Value
        Next
        Return Form
    End Function

    Private Function Attr(ByVal Tag As String, ByVal Name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Tag, " " & Name & "=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>Posts the form with Changes (name, value, name, value …) set over its fields.</summary>
    Public Sub Post(ByVal ParamArray Changes() As String)
        Dim Form As Dictionary(Of String, String) = Fields()
        For i As Integer = 0 To Changes.Length - 1 Step 2
            Form(Changes(i)) = Changes(i + 1)
        Next
        Html = Client.PostAsync(Url, New FormUrlEncodedContent(Form)).Result.Content.ReadAsStringAsync().Result
    End Sub

    ''' <summary>Clicks the image button ID in the grid's row at Row.</summary>
    Public Sub ClickRow(ByVal ID As String, ByVal Row As Integer)
        Dim Name As String = Regex.Matches(Html, "name=""(GrViewCashOutGroup\$\w+\$" & ID & ")""")(Row).Groups(1).Value
        Post(Name & ".x", "5", Name & ".y", "5")
    End Sub

    ''' <summary>The texts of the grid's labels LabelID, row by row.</summary>
    Public Function Texts(ByVal LabelID As String) As String()
        Return (From m As Match In Regex.Matches(Html, "_" & LabelID & "_\d+"">([^<]*)<") Select WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray()
    End Function

    Public Function Alert() As String
        Return Regex.Match(Html, "alert\('([^']*)'\)").Groups(1).Value
    End Function
End Class
