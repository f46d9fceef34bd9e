' Stand-in for the web servers that RalraNia calls by name: the verification service, the pages that
' give its address, and the known-domain database. Reached as the program's HTTP proxy, it routes on
' the host and path that were asked for and answers from the data files in the current folder:
' mailboxes.txt (one existing address a line), mailservers.txt ("domain mailserver [preference]" a
' line, the first line of a domain naming its mail server; a domain alone has no mail server), knowndomains.txt (the database's domains, one a line) and
' databaseversion.txt (the database's version). Usage: VerifierServer.exe [port], default 8642.
Imports System.IO
Imports System.Net
Imports System.Text

Module VerifierServer
    ''' <summary>What keptvalue.html and index.htm give: the check address, to which the program appends
    ''' the mail address and "&amp;dnsserver=" and the mail server, or in which it replaces "emailaddress"
    ''' with "domainname" to ask for an address's mail server.</summary>
    Const CheckUrl As String = "http://www.verifier-service.example/verify?emailaddress="
    Const NoMailServer As String = "No Mail Server No Timeout"

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & If(args.Length > 0, args(0), "8642") & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim answer As String
            Try
                answer = Route(context.Request)
            Catch ex As Exception
                answer = ex.Message
                context.Response.StatusCode = 500
            End Try
            If answer Is Nothing Then context.Response.StatusCode = 404 : answer = "Not found"
            Console.WriteLine(context.Request.Url.ToString() & " -> " & answer.Replace(vbCrLf, " "))
            Dim body As Byte() = Encoding.UTF8.GetBytes(answer)
            context.Response.ContentType = "text/plain"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Route(ByVal request As HttpListenerRequest) As String
        Dim query As Specialized.NameValueCollection = request.QueryString
        Select Case (request.Url.Host & request.Url.AbsolutePath).ToLowerInvariant()
            Case "www.verifier-service.example/keptvalue.html", "www.updates.example/index.htm"
                Return CheckUrl
            Case "www.verifier-service.example/verify"
                If query("domainname") IsNot Nothing Then Return If(MailServer(query("domainname")), NoMailServer) & vbCrLf
                Return Check(query("emailaddress"), query("dnsserver"))
            Case "www.softwarehouse.example/cgi-bin/databaseversion.txt"
                Return File.ReadAllText("databaseversion.txt")
            Case "www.softwarehouse.example/cgi-bin/emailcheckit.log"
                Return String.Join(vbCrLf, DataLines("knowndomains.txt"))
            Case "www.softwarehouse.example/cgi-bin/mxrecord.log"
                Return String.Join(vbCrLf, DataLines("knowndomains.txt").Select(Function(domain) MailServer(domain)))
        End Select
        Return Nothing
    End Function

    ''' <summary>"OK" for a listed mailbox, "Inv" for an unlisted one, "FAL" when the mail server the
    ''' program found is not the domain's (none, unknown, or another).</summary>
    Private Function Check(ByVal address As String, ByVal dnsserver As String) As String
        Dim server As String = MailServer(address)
        If server Is Nothing OrElse Not String.Equals(server, dnsserver.TrimEnd("."c), StringComparison.OrdinalIgnoreCase) Then
            Return "FAL|Mail server not found"
        ElseIf DataLines("mailboxes.txt").Contains(address, StringComparer.OrdinalIgnoreCase) Then
            Return "OK|Mailbox exists"
        End If
        Return "Inv|No such mailbox"
    End Function

    ''' <summary>The mail server of an address's domain (or of a domain) from mailservers.txt; Nothing
    ''' when there is none.</summary>
    Private Function MailServer(ByVal address As String) As String
        Dim domain As String = address.Substring(address.IndexOf("@"c) + 1)
        For Each line As String In DataLines("mailservers.txt")
            Dim fields As String() = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length > 1 AndAlso String.Equals(fields(0), domain, StringComparison.OrdinalIgnoreCase) Then Return fields(1)
        Next
        Return Nothing
    End Function

    Private Function DataLines(ByVal fileName As String) As String()
        Return File.ReadAllLines(fileName).Select(Function(line) line.Trim()).Where(Function(line) line <> String.Empty).ToArray()
    End Function
End Module
