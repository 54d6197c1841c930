' Wraps the Freelancehunt REST API. Every call first goes through CreateRequest, which checks that
' the API host answers, appends the path to the configured base URL and adds the JSON accept,
' language and bearer-token headers. Reads go through Отримати and Read, which return the UTF-8
' body as raw JSON text for callers to deserialize into the MyJSON classes. Writes go through
' Надіслати, which can serialize a body object to JSON first. Most failures are reported rather
' than thrown: network errors go through the notify-icon event for the main window, other errors
' appear in message boxes, and callers get Nothing, an empty string or False.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Media

Module FreelancehuntAPI

    ''' <summary>
    ''' Handlers receive the balloon timeout in milliseconds, then its title, text and icon; this
    ''' module always passes 20000, a 20-second balloon.
    ''' </summary>
    Friend Delegate Sub ПоказатиСповіщенняЧерезNotifyIconEventHandler(timeout As Integer, tipTitle As String, tipText As String, tipIcon As ToolTipIcon)
    '''<summary>Сповіщує головне вікно про необхідність показати повідомлення з допомогою NotifyIcon</summary>
    Friend Event ПоказатиСповіщенняЧерезNotifyIcon As ПоказатиСповіщенняЧерезNotifyIconEventHandler

    ''' <summary>
    ''' Returns Nothing when the host check fails or HttpWebRequest.Create throws, so callers test
    ''' for Nothing before use. The path is appended to APIUrl as is, with no separator added;
    ''' CreateRequest("skills", "get") targets APIUrl followed by skills and is sent as GET.
    ''' </summary>
    Public Function CreateRequest(url As String, method As String, Optional ByRef headers As Dictionary(Of String, String) = Nothing) As Net.HttpWebRequest
        Dim Request As Net.HttpWebRequest

        Dim ServerStateUrl As String = My.Settings.APIUrl
        ' The check uses the base URL itself, so an unreachable host stops the call before any
        ' request object exists.
        If Not WinAPI.InternetCheckConnectionA(ServerStateUrl, 1, 0) Then
            RaiseEvent ПоказатиСповіщенняЧерезNotifyIcon(20000, "Freelancehunt", "Схоже що " + ServerStateUrl + " недоступний", ToolTipIcon.Error)
            Return Request
        End If

        ' An exception from here on is shown in a message box, and whatever Request holds is still
        ' returned, possibly only partly configured.
        Try
            Request = HttpWebRequest.Create(ServerStateUrl + url)
            With Request
                'Headers
                If Not IsNothing(headers) Then
                    For Each pair As KeyValuePair(Of String, String) In headers
                        .Headers.Add(pair.Key, pair.Value)
                    Next
                End If

                ' Upper-casing lets callers pass "post" and still match the POST check below.
                .Method = method.ToUpper
                ' Mono sends no Content-Length for a POST without a body, and servers answer 411.
                If .Method = "POST" Then .ContentLength = 0
                .Accept = "application/json"
                .Headers.Add("Accept-Language", My.Settings.APILang)
                .Headers.Add("Authorization", "Bearer " + Credential.GetAPIKey)
                ' 120000 ms, so a request waits up to two minutes for a response.
                .Timeout = 120000
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Freelancehunt", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Request
    End Function
    ''' <summary>
    ''' Returns the whole body decoded as UTF-8, or Nothing when no response arrived; an empty body
    ''' gives an empty string, not Nothing. A WebException, which GetResponse also throws for error
    ''' status codes, plays the Hand sound and goes to the notify-icon event; other exceptions go to
    ''' a message box.
    ''' </summary>
    Public Function Read(request As HttpWebRequest) As String
        'Відділяємо містечко від жаби
        Dim response As HttpWebResponse

        Try
            response = request.GetResponse
        Catch ex As WebException
            SystemSounds.Hand.Play()
            RaiseEvent ПоказатиСповіщенняЧерезNotifyIcon(20000, "Freelancehunt", ex.Message + vbNewLine + request.RequestUri.ToString, ToolTipIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message + vbNewLine + request.RequestUri.ToString, "Freelancehunt", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If Not IsNothing(response) Then
            Dim sr As New StreamReader(response.GetResponseStream, Encoding.UTF8)
            Read = sr.ReadToEnd()
            response.Close()
        End If

    End Function

    Public Function ЗавантажитиДаніПроВказанеОголошення(id As String) As String
        ' An empty or Nothing id returns an empty string without touching the network.
        If String.IsNullOrEmpty(id) Then Return String.Empty
        Return Отримати("projects/" + id)
    End Function
    Public Function МояСпеціалізація() As String
        Return Отримати("my/feed")
    End Function

    ''' <summary>Помічає прочитаними сповіщення про опублікування нових оголошень за вибранними критеріями фільтрування.</summary>
    ''' <returns>Тривіальний успіх чи невдача?</returns>
    Public Function ПозначитиFeedПрочитаним() As Boolean
        ' Starts False, so a missing request or any exception leaves the result False.
        Dim Result As Boolean
        Dim Request As Net.HttpWebRequest = CreateRequest("my/feed/read", "POST", Nothing)
        If IsNothing(Request) Then Return Result

        Dim Response As HttpWebResponse
        Try
            Response = Request.GetResponse

            ' Error statuses never reach this line because GetResponse throws for them and they
            ' land in the Catch; only 204 No Content counts as success, and any other success
            ' status has its body shown as a warning.
            If Response.StatusCode = HttpStatusCode.NoContent Then Result = True

            If Not (Response.StatusCode = HttpStatusCode.NoContent) Then
                Dim sr As New StreamReader(Response.GetResponseStream, Encoding.UTF8)
                MessageBox.Show(sr.ReadToEnd, "Freelancehunt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                sr.Dispose()
            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message + vbNewLine + Request.RequestUri.ToString, "Freelancehunt", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Response stays Nothing when GetResponse threw, so it is closed only if one arrived.
        If Not Response Is Nothing Then Response.Close()

        Return Result
    End Function

    Public Function MyProfile() As String
        Return Отримати("my/profile")
    End Function

    ''' <summary>
    ''' Returns the raw JSON of a GET, empty if no request was built and Nothing if the call failed.
    ''' </summary>
    Private Function Отримати(url As String) As String
        Dim Request As Net.HttpWebRequest = CreateRequest(url, "GET", Nothing)
        If IsNothing(Request) Then Return String.Empty
        Return Read(Request)
    End Function

    ''' <summary>
    ''' Sends the request with тіло written as JSON, if given. True when the server took it.
    ''' </summary>
    Private Function Надіслати(url As String, method As String, Optional тіло As Object = Nothing) As Boolean
        Dim Request As Net.HttpWebRequest = CreateRequest(url, method, Nothing)
        If IsNothing(Request) Then Return False
        ' Without a body the request goes out as built, so a POST keeps the zero ContentLength set
        ' in CreateRequest.
        If Not IsNothing(тіло) Then
            Request.ContentType = "application/json"
            Try
                Dim json As New MemoryStream
                Dim ser As New Runtime.Serialization.Json.DataContractJsonSerializer(тіло.GetType)
                ser.WriteObject(json, тіло)
                ' The length must be set before GetRequestStream and replaces that zero; a 30-byte
                ' JSON body is sent with Content-Length 30.
                Request.ContentLength = json.Length
                Using потік As Stream = Request.GetRequestStream
                    json.WriteTo(потік)
                End Using
            Catch ex As WebException
                RaiseEvent ПоказатиСповіщенняЧерезNotifyIcon(20000, "Freelancehunt", ex.Message + vbNewLine + Request.RequestUri.ToString, ToolTipIcon.Error)
                Return False
            End Try
        End If
        ' Success means Read got any response: a 204 with an empty body yields an empty string and
        ' so True, while a failed call yields Nothing and so False.
        Return Not IsNothing(Read(Request))
    End Function

    ''' <summary>Перелік переписок (GET threads)</summary>
    Public Function ThreadsList() As String
        Return Отримати("threads")
    End Function

    ''' <summary>Повідомлення переписки (GET threads/{id})</summary>
    Public Function ThreadMessagesList(id As String) As String
        Return Отримати("threads/" + id)
    End Function

    ''' <summary>Видаляє переписку</summary>
    Public Function ThreadMessagesDelete(id As String) As Boolean
        Return Надіслати("threads/" + id, "DELETE")
    End Function

    ''' <summary>Позначає переписку прочитаною</summary>
    Public Function ThreadMessagesMarkAsRead(id As String) As Boolean
        Return Надіслати("threads/" + id + "/read", "POST")
    End Function

    ''' <summary>Додає повідомлення до переписки</summary>
    ''' <returns>id переписки, якщо сервер прийняв повідомлення, інакше порожній рядок</returns>
    Public Function AddMessageToTheThread(id As String, text As String) As String
        If Надіслати("threads/" + id, "POST", New MyJSON.Threads.MessageObjectClass With {.message_html = text}) Then Return id
        Return String.Empty
    End Function

    ''' <summary>Надсилає запит у підтримку</summary>
    Public Function ThreadMessagesSupport(subject As String, message As String) As Boolean
        Return Надіслати("threads/support", "POST", New MyJSON.Threads.SupportMessage With {.subject = subject, .message_html = message})
    End Function

    ''' <summary>Перелік навичок (GET skills)</summary>
    Public Function Навички() As String
        Return Отримати("skills")
    End Function

    ''' <summary>Сторінка оголошень; запит - шлях від адреси API, наприклад projects?filter[skill_id]=1</summary>
    Public Function Оголошення(запит As String) As String
        ' запит goes straight to Отримати, so it must already carry its query string in the form
        ' the server expects.
        Return Отримати(запит)
    End Function

End Module
