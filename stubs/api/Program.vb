' Stand-in for the exchange's API v2 server, which can't be reached here.
' Serves /v2/ on 127.0.0.1 from the state in seed.json, which requests change until it stops.
' Usage: mono FreelancehuntApiStub.exe PORT KEY [SEED]. Only "Authorization: Bearer KEY" is let in.
' Prints one line a request: method, path and query, Accept-Language.
Module Program
    Private Стан As JObject
    Private Ключ As String
    Private Адреса As String
    Private Const НаСторінці As Integer = 3

    Sub Main(args() As String)
        Ключ = args(1)
        Dim seed As String = File.ReadAllText(If(args.Length > 2, args(2), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed.json")))
        Стан = Newtonsoft.Json.JsonConvert.DeserializeObject(Of JObject)(seed, New Newtonsoft.Json.JsonSerializerSettings With {.DateParseHandling = Newtonsoft.Json.DateParseHandling.None})
        Адреса = "http://127.0.0.1:" & args(0) & "/v2/"
        Dim listener As New HttpListener
        listener.Prefixes.Add(Адреса)
        listener.Start()
        Console.WriteLine("listening on " & Адреса)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Обробити(ctx)
            Catch ex As Exception
                Console.WriteLine("error: " & ex.Message)
                ctx.Response.Abort()
            End Try
        Loop
    End Sub

    Private Sub Обробити(ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        Console.WriteLine(req.HttpMethod & " " & req.Url.PathAndQuery & " " & req.Headers("Accept-Language"))
        If req.Headers("Authorization") <> "Bearer " & Ключ Then Відповісти(ctx, 401, Nothing) : Return
        Dim шлях As String = req.HttpMethod & " " & req.Url.AbsolutePath.Substring("/v2/".Length).TrimEnd("/"c)
        Dim id As String = шлях.Split("/"c).ElementAtOrDefault(1)
        Dim тред As JObject = Nothing
        If шлях Like "* threads/*" Then тред = Стан("threads").FirstOrDefault(Function(t) t("id").ToString = id)
        If шлях = "GET my/profile" Then
            Відповісти(ctx, 200, New JObject(New JProperty("data", Стан("profile"))))
        ElseIf шлях = "GET my/feed" Then
            Відповісти(ctx, 200, New JObject(New JProperty("data", Стан("feed")), New JProperty("links", New JObject(New JProperty("self", Адреса & "my/feed")))))
        ElseIf шлях = "POST my/feed/read" Then
            For Each item As JToken In Стан("feed")
                item("attributes")("is_new") = False
            Next
            Відповісти(ctx, 204, Nothing)
        ElseIf шлях = "GET skills" Then
            Відповісти(ctx, 200, New JObject(New JProperty("data", Стан("skills"))))
        ElseIf шлях = "GET projects" Then
            Відповісти(ctx, 200, Сторінка(req))
        ElseIf шлях Like "GET projects/*" Then
            Dim проект As JToken = Стан("projects").FirstOrDefault(Function(p) p("id").ToString = id)
            Відповісти(ctx, If(проект Is Nothing, 404, 200), If(проект Is Nothing, Nothing, New JObject(New JProperty("data", проект))))
        ElseIf шлях = "GET threads" Then
            Відповісти(ctx, 200, New JObject(New JProperty("data", New JArray(Стан("threads").Select(AddressOf БезПовідомлень)))))
        ElseIf шлях = "POST threads/support" Then
            Dim тіло As JObject = ПрочитатиТіло(req)
            Dim новий As New JObject(New JProperty("id", (Стан("threads").Select(Function(t) CInt(t("id"))).DefaultIfEmpty(0).Max() + 1).ToString), New JProperty("type", "thread"),
                New JProperty("attributes", New JObject(New JProperty("subject", тіло("subject")), New JProperty("is_unread", False), New JProperty("messages_count", 0),
                    New JProperty("participants", New JObject(New JProperty("from", Учасник(Стан("profile"))), New JProperty("to", New JObject(New JProperty("login", "support"))))))),
                New JProperty("links", New JObject(New JProperty("self", New JObject(New JProperty("web", "https://freelancehunt.com/mailbox"))))), New JProperty("messages", New JArray))
            DirectCast(Стан("threads"), JArray).Insert(0, новий)
            ДодатиПовідомлення(новий, тіло("message_html").ToString)
            Відповісти(ctx, 201, New JObject(New JProperty("data", БезПовідомлень(новий))))
        ElseIf тред Is Nothing Then
            Відповісти(ctx, 404, Nothing)
        ElseIf шлях Like "GET threads/*" Then
            Відповісти(ctx, 200, New JObject(New JProperty("data", тред("messages")), New JProperty("meta", New JObject(New JProperty("thread", БезПовідомлень(тред))))))
        ElseIf шлях Like "POST threads/*/read" Then
            тред("attributes")("is_unread") = False
            Відповісти(ctx, 204, Nothing)
        ElseIf шлях Like "POST threads/*" Then
            Відповісти(ctx, 200, New JObject(New JProperty("data", ДодатиПовідомлення(тред, ПрочитатиТіло(req)("message_html").ToString))))
        ElseIf шлях Like "DELETE threads/*" Then
            тред.Remove()
            Відповісти(ctx, 204, Nothing)
        Else
            Відповісти(ctx, 404, Nothing)
        End If
    End Sub

    ''' <summary>Projects with any of the skills in filter[skill_id], НаСторінці a page (page[number]).</summary>
    Private Function Сторінка(req As HttpListenerRequest) As JObject
        Dim фільтр As String = req.QueryString("filter[skill_id]")
        Dim навички As String() = If(фільтр, "").Split({","c}, StringSplitOptions.RemoveEmptyEntries)
        Dim проекти As List(Of JToken) = Стан("projects").Where(Function(p) навички.Length = 0 OrElse p("attributes")("skills").Any(Function(s) навички.Contains(s("id").ToString))).ToList()
        Dim номер As Integer = If(req.QueryString("page[number]") Is Nothing, 1, CInt(req.QueryString("page[number]")))
        Dim останній As Integer = Math.Max(1, (проекти.Count + НаСторінці - 1) \ НаСторінці)
        Dim посилання = Function(n As Integer) Адреса & "projects?" & If(фільтр Is Nothing, "", "filter[skill_id]=" & фільтр & "&") & "page[number]=" & n
        Dim links As New JObject(New JProperty("self", посилання(номер)), New JProperty("first", посилання(1)), New JProperty("last", посилання(останній)))
        If номер > 1 Then links("prev") = посилання(номер - 1)
        If номер < останній Then links("next") = посилання(номер + 1)
        Return New JObject(New JProperty("data", New JArray(проекти.Skip((номер - 1) * НаСторінці).Take(НаСторінці))), New JProperty("links", links))
    End Function

    Private Function БезПовідомлень(тред As JToken) As JToken
        Dim копія As JObject = тред.DeepClone()
        копія.Remove("messages")
        Return копія
    End Function

    Private Function Учасник(профіль As JToken) As JObject
        Return New JObject(New JProperty("id", профіль("id")), New JProperty("type", профіль("type")), New JProperty("login", профіль("attributes")("login")))
    End Function

    ''' <summary>Adds the user's message to the thread, newest first, as the API lists them.</summary>
    Private Function ДодатиПовідомлення(тред As JToken, текст As String) As JObject
        Dim учасники As JToken = тред("attributes")("participants")
        Dim кому As JToken = If(учасники("from")("login").ToString = Стан("profile")("attributes")("login").ToString, учасники("to"), учасники("from"))
        Dim час As String = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz")
        Dim повідомлення As New JObject(New JProperty("id", Guid.NewGuid.ToString("N")), New JProperty("type", "message"),
            New JProperty("attributes", New JObject(New JProperty("message_html", текст), New JProperty("posted_at", час), New JProperty("is_unread", False),
                New JProperty("participants", New JObject(New JProperty("from", Учасник(Стан("profile"))), New JProperty("to", кому.DeepClone()))))))
        DirectCast(тред("messages"), JArray).Insert(0, повідомлення)
        тред("attributes")("last_post_at") = час
        тред("attributes")("messages_count") = тред("messages").Count
        Return повідомлення
    End Function

    Private Function ПрочитатиТіло(req As HttpListenerRequest) As JObject
        Using r As New StreamReader(req.InputStream, Text.Encoding.UTF8)
            Return JObject.Parse(r.ReadToEnd())
        End Using
    End Function

    Private Sub Відповісти(ctx As HttpListenerContext, код As Integer, тіло As JObject)
        ctx.Response.StatusCode = код
        If тіло IsNot Nothing Then
            Dim байти As Byte() = Text.Encoding.UTF8.GetBytes(тіло.ToString(Newtonsoft.Json.Formatting.None))
            ctx.Response.ContentType = "application/json; charset=utf-8"
            ctx.Response.ContentLength64 = байти.Length
            ctx.Response.OutputStream.Write(байти, 0, байти.Length)
        End If
        ctx.Response.Close()
    End Sub
End Module
