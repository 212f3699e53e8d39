''' <summary>
''' A browser's session on the running site (SITE_URL), and the database the site uses.
''' </summary>
Public Class Site
    Private Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Private Shared ReadOnly ConnectionString As String = XDocument.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site.config")).Descendants("add").
        First(Function(a) a.@name = "CAS").@connectionString
    Private Shared ReadOnly Numbers As New Random()
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})

    Public Property Html As String
    Public Property Url As Uri

    Public Sub Open(ByVal path As String)
        Take(client.GetAsync(BaseUrl & path).Result)
    End Sub

    ''' <summary>Signs in on the sign-in page that the site sent the browser to.</summary>
    Public Sub SignIn(ByVal userCode As String, ByVal hoCode As String)
        Take(client.PostAsync(Url, New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"UserCode", userCode}, {"HoCode", hoCode}})).Result)
    End Sub

    ''' <summary>Posts the page's form back as a browser does, with the fields given, for the event target.</summary>
    Public Sub PostBack(ByVal target As String, Optional ByVal fields As Dictionary(Of String, String) = Nothing)
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input[^>]*type=""(hidden|text)""[^>]*>")
            form(Attribute(input.Value, "name")) = WebUtility.HtmlDecode(Attribute(input.Value, "value"))
        Next
        form("__EVENTTARGET") = target
        For Each field In If(fields, New Dictionary(Of String, String))
            form(field.Key) = field.Value
        Next
        Take(client.PostAsync(Url, New FormUrlEncodedContent(form)).Result)
    End Sub

    Private Sub Take(ByVal response As HttpResponseMessage)
        Url = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
    End Sub

    ''' <summary>The first tag of the page whose attributes match the pattern.</summary>
    Public Function Tag(ByVal pattern As String) As String
        Return Regex.Match(Html, "<[^>]*" & pattern & "[^>]*>").Value
    End Function

    ''' <summary>An attribute's value as a browser reads it: the first of its name.</summary>
    Public Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return Regex.Match(tag, "\s" & name & "=""([^""]*)""").Groups(1).Value
    End Function

    Public Function Text(ByVal id As String) As String
        Return Regex.Match(Html, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value
    End Function

    Public Shared Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using connection As New OdbcConnection(ConnectionString), command As New OdbcCommand(sql, connection)
            connection.Open()
            For Each value In values
                command.Parameters.AddWithValue("?", value)
            Next
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Adds a patient with an older visit and a latest one (02/11/2026) with one doctor per bill
    ''' status given, in that order; returns the patient number as typed, shorter than 10 digits.
    ''' </summary>
    Public Shared Function AddPatient(ByVal ParamArray billStatuses() As String) As String
        Dim typed As String = Numbers.Next(1, 999999999).ToString()
        Dim ptNo As String = typed.PadLeft(10, "0"c)
        Query("INSERT INTO insurance_company VALUES ('T1', 'Acme Health') ON CONFLICT DO NOTHING")
        Query("INSERT INTO doctor VALUES ('T1', 'Dr One'), ('T2', 'Dr Two'), ('T3', 'Dr Three') ON CONFLICT DO NOTHING")
        Query("INSERT INTO patient VALUES (?, ?, ?)", ptNo, "Patient " & typed, typed & ".jpg")
        Dim older As Object = Query("INSERT INTO visit (pt_no, vsd_date) VALUES (?, '2025-01-05') RETURNING vsd_id", ptNo)
        Query("INSERT INTO visit_doctor (vsd_id, do_code, vsc_billstatus) VALUES (?, 'T1', 'Y')", older)
        Dim latest As Object = Query("INSERT INTO visit (pt_no, vsd_date, inc_code) VALUES (?, '2026-11-02 10:30', 'T1') RETURNING vsd_id", ptNo)
        For i = 0 To billStatuses.Length - 1
            Query("INSERT INTO visit_doctor (vsd_id, do_code, vsc_billstatus) VALUES (?, ?, ?)", latest, "T" & (i + 1), billStatuses(i))
        Next
        Return typed
    End Function
End Class
