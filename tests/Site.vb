' Drives the running site (SITE_URL, set by run.sh) as a browser does, and reads its database.
Public Class Site
    Private Shared ReadOnly Client As New HttpClient()
    Private Url As String
    Public Page As String

    Public Function Open(name As String) As String
        Url = Environment.GetEnvironmentVariable("SITE_URL") & "/" & name
        Page = Client.GetStringAsync(Url).Result
        Return Page
    End Function

    ' Posts the page's form with every field as it stands (the first option where none is selected),
    ' the given fields over them, and a file under fileField if one is given.
    Public Function Post(fields As Dictionary(Of String, String), Optional fileField As String = Nothing, Optional fileName As String = Nothing) As String
        Dim values As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Page, "<input [^>]*>")
            Dim name = Attr(m.Value, "name"), type = Attr(m.Value, "type")
            If name IsNot Nothing AndAlso (type = "text" OrElse type = "hidden" OrElse type = "password") Then values(name) = If(Attr(m.Value, "value"), "")
        Next
        For Each m As Match In Regex.Matches(Page, "<select name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim opt = Regex.Match(m.Groups(2).Value, "<option selected=""selected""[^>]*>")
            values(m.Groups(1).Value) = Attr(If(opt.Success, opt, Regex.Match(m.Groups(2).Value, "<option[^>]*>")).Value, "value")
        Next
        For Each m As Match In Regex.Matches(Page, "<textarea [^>]*name=""([^""]+)""[^>]*>\r?\n?(.*?)</textarea>", RegexOptions.Singleline)
            values(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        For Each f In fields
            values(f.Key) = f.Value
        Next
        Dim form As New MultipartFormDataContent()
        For Each v In values
            form.Add(New StringContent(v.Value), v.Key)
        Next
        If fileField IsNot Nothing Then form.Add(New ByteArrayContent(IO.File.ReadAllBytes(fileName)), fileField, IO.Path.GetFileName(fileName))
        Page = Client.PostAsync(Url, form).Result.Content.ReadAsStringAsync().Result
        Return Page
    End Function

    ' The name of the page's input that holds value.
    Public Function FieldWith(value As String) As String
        For Each m As Match In Regex.Matches(Page, "<input [^>]*>")
            If Attr(m.Value, "value") = value Then Return Attr(m.Value, "name")
        Next
        Return Nothing
    End Function

    Private Shared Function Attr(tag As String, name As String) As String
        Dim m = Regex.Match(tag, "\b" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ' The site's folder, src/ of the checkout that holds these tests.
    Public Shared Function Src() As String
        Dim dir = AppContext.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(dir, "src", "Web.config"))
            dir = IO.Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        Return IO.Path.Combine(dir, "src")
    End Function

    ' Runs sql on the site's own connection string, values as its ? parameters; the first column of the first row as text.
    Public Shared Function Sql(text As String, ParamArray values() As Object) As String
        Dim config = XDocument.Load(IO.Path.Combine(Src, "Web.config"))
        Using db As New OdbcConnection(config.Descendants("add").First().Attribute("connectionString").Value)
            db.Open()
            Dim cmd As New OdbcCommand(text, db)
            For Each v In values
                cmd.Parameters.AddWithValue("", v)
            Next
            Return Convert.ToString(cmd.ExecuteScalar(), Globalization.CultureInfo.InvariantCulture)
        End Using
    End Function
End Class
