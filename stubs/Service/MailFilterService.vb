' Stand-in for the mail-filter web service that holds the account, which can't be had here. It
' answers ../shared/API.md over HTTP on 127.0.0.1 and does the real work: one account, the
' quarantined messages read from a folder of .eml files at its start, and the lists of senders,
' domains, mailing lists and sub-addresses held in memory and changed by the calls.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

Public Module ServiceProgram

    ''' <summary>Arguments: port, API key, login, password, folder of .eml files.</summary>
    Public Sub Main(ByVal args() As String)
        If args.Length <> 5 Then
            Console.Error.WriteLine("usage: MailFilterService.exe PORT APIKEY LOGIN PASSWORD MESSAGE-FOLDER")
            Environment.Exit(2)
        End If
        Dim service As New MailFilterService(args(1), args(2), args(3), args(4))
        service.Start(Integer.Parse(args(0)))
        Console.WriteLine("Listening on " & service.BaseAddress)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module

Public Class QuarantinedMessage
    Public Id, From, [To], Subject, Sender, Raw As String
    Public Received As DateTime
    Public Deleted As Boolean
End Class

Public Class ListEntry
    Public Id As Integer
    Public Key, Status, Detail As String
    Public Created As DateTime
End Class

Public Class MailFilterService
    Private Const DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
    Private ReadOnly _apiKey, _login, _password As String
    Private ReadOnly _messages As New List(Of QuarantinedMessage)
    Private ReadOnly _lists As New Dictionary(Of String, List(Of ListEntry))
    Private ReadOnly _lock As New Object
    Private _listener As HttpListener
    Private _nextId As Integer = 1

    ''' <summary>Each change command: the list it changes, the field naming the entry, and the status it sets ("" removes).</summary>
    Private Shared ReadOnly Changes As New Dictionary(Of String, String()) From {
        {"authEmail", {"senders", "email", "enabled"}}, {"blockSender", {"senders", "email", "blocked"}}, {"removeSender", {"senders", "email", ""}},
        {"addAuthorizedDomain", {"domains", "domain", "enabled"}}, {"blockDomain", {"domains", "domain", "blocked"}}, {"removeDomain", {"domains", "domain", ""}},
        {"addAuthorizedMailingList", {"mailingLists", "mailingList", "enabled"}}, {"blockMailingList", {"mailingLists", "mailingList", "blocked"}}, {"removeMailingList", {"mailingLists", "mailingList", ""}},
        {"addSubAddress", {"subAddresses", "subAddress", "enabled"}}, {"blockSubAddress", {"subAddresses", "subAddress", "blocked"}}, {"removeSubAddress", {"subAddresses", "subAddress", ""}}}

    Private Shared ReadOnly Lists As New Dictionary(Of String, String) From {
        {"getSenders", "senders"}, {"getDomains", "domains"}, {"getMailingLists", "mailingLists"}, {"getSubAddresses", "subAddresses"}}

    Public Sub New(ByVal apiKey As String, ByVal login As String, ByVal password As String, ByVal messageFolder As String)
        _apiKey = apiKey
        _login = login
        _password = password
        For Each name As String In Lists.Values
            _lists(name) = New List(Of ListEntry)
        Next
        For Each file As String In Directory.GetFiles(messageFolder, "*.eml").OrderBy(Function(f) f, StringComparer.Ordinal)
            Dim parsed As MimeKit.MimeMessage = MimeKit.MimeMessage.Load(file)
            Dim sender As MimeKit.MailboxAddress = parsed.From.Mailboxes.FirstOrDefault()
            _messages.Add(New QuarantinedMessage With {.Id = Path.GetFileNameWithoutExtension(file), .From = parsed.From.ToString(),
                .To = parsed.To.ToString(), .Subject = If(parsed.Subject, ""), .Received = parsed.Date.LocalDateTime,
                .Sender = If(sender Is Nothing, "", sender.Address), .Raw = IO.File.ReadAllText(file)})
        Next
    End Sub

    Public ReadOnly Property BaseAddress() As String
        Get
            Return _listener.Prefixes.First()
        End Get
    End Property

    Public Sub Start(ByVal port As Integer)
        _listener = New HttpListener()
        _listener.Prefixes.Add("http://127.0.0.1:" & port & "/api/")
        _listener.Start()
        Dim loopThread As New Thread(AddressOf Listen)
        loopThread.IsBackground = True
        loopThread.Start()
    End Sub

    Public Sub [Stop]()
        _listener.Close()
    End Sub

    Private Sub Listen()
        While _listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = _listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            ThreadPool.QueueUserWorkItem(AddressOf Serve, context)
        End While
    End Sub

    Private Sub Serve(ByVal state As Object)
        Dim context As HttpListenerContext = CType(state, HttpListenerContext)
        Dim form As String
        Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
            form = reader.ReadToEnd()
        End Using
        Dim reply As Byte() = Encoding.UTF8.GetBytes(Answer(context.Request.Url.Segments.Last(), form))
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = reply.Length
        context.Response.OutputStream.Write(reply, 0, reply.Length)
        context.Response.Close()
    End Sub

    ''' <summary>The reply to one request: the command's name and the form body holding the field xml.</summary>
    Public Function Answer(ByVal command As String, ByVal form As String) As String
        Dim request As XElement
        Try
            Dim field As String = form.Split("&"c).First(Function(pair) pair.StartsWith("xml="))
            request = XElement.Parse(Uri.UnescapeDataString(field.Substring(4).Replace("+", " ")))
        Catch ex As Exception
            Return Failure("The request could not be read.")
        End Try
        If request.Name.LocalName <> command Then Return Failure("Unknown command: " & command)
        If Value(request, "apiKey") <> _apiKey OrElse Value(request, "salogin") <> _login OrElse Value(request, "sapass") <> _password Then
            Return Failure("Invalid API key, login or password.")
        End If
        SyncLock _lock
            If command = "verifyUserExists" Then Return Success("User exists.")
            If command = "listUnverified" Then Return ListUnverified(request)
            If Lists.ContainsKey(command) Then Return ListEntries(Lists(command), request)
            If Changes.ContainsKey(command) Then Return Change(Changes(command), request)
            If command = "retrieve" OrElse command = "authMessageidnr" OrElse command = "deleteUnverified" Then
                Dim message As QuarantinedMessage = Unverified().FirstOrDefault(Function(m) m.Id = Value(request, "messageidnr"))
                If message Is Nothing Then Return Failure("Unknown message: " & Value(request, "messageidnr"))
                If command = "retrieve" Then Return Success(New XElement("message", New XAttribute("messageidnr", message.Id), message.Raw))
                If command = "deleteUnverified" Then
                    message.Deleted = True
                    Return Success("Message deleted.")
                End If
                SetStatus("senders", message.Sender, "enabled", "Authorized from message " & message.Id)
                Return Success("Sender authorized.")
            End If
        End SyncLock
        Return Failure("Unknown command: " & command)
    End Function

    Private Shared Function Value(ByVal request As XElement, ByVal name As String) As String
        Dim element As XElement = request.Element(name)
        Return If(element Is Nothing, "", element.Value)
    End Function

    Private Shared Function Success(ByVal content As Object) As String
        Return New XElement("ok", content).ToString(SaveOptions.DisableFormatting)
    End Function

    Private Shared Function Failure(ByVal text As String) As String
        Return New XElement("error", text).ToString(SaveOptions.DisableFormatting)
    End Function

    Private Shared Function Contains(ByVal text As String, ByVal part As String) As Boolean
        Return text.IndexOf(part, StringComparison.OrdinalIgnoreCase) >= 0
    End Function

    ''' <summary>The quarantined messages less the deleted ones and those whose sender, or its domain, is on a list.</summary>
    Private Function Unverified() As IEnumerable(Of QuarantinedMessage)
        Dim listed = Function(list As String, key As String) _lists(list).Any(Function(e) String.Equals(e.Key, key, StringComparison.OrdinalIgnoreCase))
        Return _messages.Where(Function(m) Not m.Deleted AndAlso Not listed("senders", m.Sender) AndAlso Not listed("mailingLists", m.Sender) _
                                   AndAlso Not listed("domains", m.Sender.Substring(m.Sender.IndexOf("@"c) + 1)))
    End Function

    Private Function ListUnverified(ByVal request As XElement) As String
        Dim match As String = Value(request, "match")
        Dim field As String = Value(request, "matchfield").ToUpperInvariant()
        Dim rows = Unverified().Where(Function(m) match = "" OrElse Contains(If(field = "TO:", m.To, If(field = "SUBJECT:", m.Subject, m.From)), match))
        Dim sortField As String = Value(request, "sortfield")
        Dim key As Func(Of QuarantinedMessage, Object) = Function(m) If(sortField = "from", m.From.ToLowerInvariant(),
            If(sortField = "to", m.To.ToLowerInvariant(), If(sortField = "subject", CObj(m.Subject.ToLowerInvariant()), m.Received)))
        Dim page As XElement = Paged("messageList", rows, key, request, "messages")
        For Each m As QuarantinedMessage In page.Annotation(Of IEnumerable(Of QuarantinedMessage))()
            page.Add(New XElement("message", New XElement("messageidnr", m.Id), New XElement("deletedFlag", "false"),
                New XElement("headerFrom", m.From), New XElement("headerTo", m.To), New XElement("headerSubject", m.Subject),
                New XElement("Created", m.Received.ToString(DATE_FORMAT)), New XElement("senderEmail", m.Sender)))
        Next
        Return Success(page)
    End Function

    Private Function ListEntries(ByVal list As String, ByVal request As XElement) As String
        Dim status As String = Value(request, "status")
        Dim match As String = Value(request, "match")
        Dim rows = _lists(list).Where(Function(e) String.Equals(e.Status, status, StringComparison.OrdinalIgnoreCase) AndAlso Contains(e.Key, match))
        Dim sortField As String = Value(request, "sortfield")
        Dim key As Func(Of ListEntry, Object) = Function(e) If(sortField = "created", CObj(e.Created), If(sortField = "senderStatusCause", e.Detail, e.Key.ToLowerInvariant()))
        Dim page As XElement = Paged(list, rows, key, request, "limit")
        For Each e As ListEntry In page.Annotation(Of IEnumerable(Of ListEntry))()
            Select Case list
                Case "senders"
                    page.Add(New XElement("sender", New XElement("id", e.Id), New XElement("email", e.Key),
                        New XElement("senderStatusCause", e.Detail), New XElement("created", e.Created.ToString(DATE_FORMAT))))
                Case "domains"
                    page.Add(New XElement("domain", New XElement("name", e.Key), New XElement("status", e.Status)))
                Case "mailingLists"
                    page.Add(New XElement("mailingList", New XElement("email", e.Key), New XElement("status", e.Status)))
                Case Else
                    page.Add(New XElement("subAddress", New XElement("name", e.Key), New XElement("status", e.Status), New XElement("description", e.Detail)))
            End Select
        Next
        Return Success(page)
    End Function

    ''' <summary>An element named root whose count is the number of rows; the page of sorted rows is its annotation.</summary>
    Private Shared Function Paged(Of T)(ByVal root As String, ByVal rows As IEnumerable(Of T), ByVal key As Func(Of T, Object), ByVal request As XElement, ByVal sizeField As String) As XElement
        Dim sorted = If(Value(request, "order") = "asc", rows.OrderBy(key), rows.OrderByDescending(key)).ToList()
        Dim page As New XElement(root, New XAttribute("count", sorted.Count))
        page.AddAnnotation(sorted.Skip(Integer.Parse(Value(request, "offset"))).Take(Integer.Parse(Value(request, sizeField))).ToList().AsEnumerable())
        Return page
    End Function

    Private Function Change(ByVal what As String(), ByVal request As XElement) As String
        Dim key As String = Value(request, what(1))
        If key = "" Then Return Failure("No " & what(1) & " given.")
        If what(2) <> "" Then
            SetStatus(what(0), key, what(2), If(what(2) = "enabled", "Authorized by user", "Blocked by user"))
            Return Success(key & " is " & what(2) & ".")
        End If
        If _lists(what(0)).RemoveAll(Function(e) String.Equals(e.Key, key, StringComparison.OrdinalIgnoreCase)) = 0 Then
            Return Failure("Not on the list: " & key)
        End If
        Return Success(key & " removed.")
    End Function

    ''' <summary>Gives the entry the status, adding it when absent.</summary>
    Private Sub SetStatus(ByVal list As String, ByVal key As String, ByVal status As String, ByVal detail As String)
        Dim entry As ListEntry = _lists(list).FirstOrDefault(Function(e) String.Equals(e.Key, key, StringComparison.OrdinalIgnoreCase))
        If entry Is Nothing Then
            entry = New ListEntry With {.Id = _nextId, .Key = key, .Created = DateTime.Now}
            _nextId += 1
            _lists(list).Add(entry)
        End If
        entry.Status = status
        entry.Detail = detail
    End Sub
End Class
