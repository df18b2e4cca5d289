' Stand-in for the SQL-99 validation web service, which can't be reached from here. It answers
' the client's two SOAP calls, openSession and validateSQL, on this machine, but does not really
' check SQL-99 conformance: it only looks at the words of the statement.
' Start: mono ValidatorService.exe [port]; the client reaches it through http_proxy.
Public Class ValidatorStandIn
    Const Soap As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Const Xsi As String = "http://www.w3.org/2001/XMLSchema-instance"
    Const Types As String = "http://sqlvalidator.mimer.com/v1.0"
    Shared ReadOnly Statements As String() = {"SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "GRANT", "REVOKE", "COMMIT", "ROLLBACK", "WITH"}
    ' SQL-99 features outside Core.
    Shared ReadOnly Extensions As String() = {"RECURSIVE", "FULL", "INTERSECT", "TRIGGER", "ROLLUP", "CUBE"}
    Shared ReadOnly Verdicts As String() = {"not Core SQL-99 conformant", "Core SQL-99 conformant", "Core SQL-99 conformant with extensions"}

    Private ReadOnly listener As New HttpListener
    Private ReadOnly baseAddress As String
    ' Session id to session key.
    Private ReadOnly sessions As New Dictionary(Of Integer, Integer)
    Private ReadOnly keys As New Random
    Private lastSessionId As Integer

    Public Shared Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8080)
        Dim service As New ValidatorStandIn(port)
        Console.WriteLine("Validator stand-in listening on port " & port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub New(ByVal port As Integer)
        baseAddress = "http://127.0.0.1:" & port
        ' Not loopback only: a proxied request names the service's own host.
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Dim worker As New Threading.Thread(AddressOf Serve)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        Try
            Do
                Answer(listener.GetContext())
            Loop
        Catch ex As HttpListenerException ' The listener was closed.
        End Try
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim request As New XmlDocument
        request.Load(context.Request.InputStream)
        Dim method As XmlElement = CType(request.GetElementsByTagName("Body", Soap)(0).FirstChild, XmlElement)
        Dim output As New MemoryStream
        Dim writer As XmlWriter = XmlWriter.Create(output, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
        writer.WriteStartElement("soap", "Envelope", Soap)
        writer.WriteAttributeString("xmlns", "xsi", Nothing, Xsi)
        writer.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
        writer.WriteStartElement("Body", Soap)
        Try
            ' A type name, then pairs of field name and value.
            Dim result As Object() = If(method.LocalName = "openSession", OpenSession(method), ValidateSql(method))
            writer.WriteStartElement("m", method.LocalName & "Response", method.NamespaceURI)
            writer.WriteStartElement("return")
            writer.WriteAttributeString("xmlns", "t", Nothing, Types)
            writer.WriteAttributeString("type", Xsi, "t:" & result(0))
            For i As Integer = 1 To result.Length - 1 Step 2
                writer.WriteStartElement(CStr(result(i)))
                writer.WriteAttributeString("type", Xsi, If(TypeOf result(i + 1) Is Integer, "xsd:int", "xsd:string"))
                writer.WriteString(result(i + 1).ToString())
                writer.WriteEndElement()
            Next
        Catch ex As Exception
            context.Response.StatusCode = 500
            writer.WriteStartElement("soap", "Fault", Soap)
            writer.WriteElementString("faultcode", "soap:Server")
            writer.WriteElementString("faultstring", ex.Message)
        End Try
        writer.Close()
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = output.Length
        context.Response.OutputStream.Write(output.ToArray(), 0, CInt(output.Length))
        context.Response.Close()
    End Sub

    Private Function OpenSession(ByVal method As XmlElement) As Object()
        Dim user As String = method("a_userName").InnerText
        If method("a_interactive").InnerText <> "0" AndAlso method("a_interactive").InnerText <> "1" Then
            Throw New ArgumentException("a_interactive must be 0 or 1.")
        End If
        If user <> "anonymous" AndAlso method("a_password").InnerText = "" Then
            Throw New ArgumentException("Login refused: user " & user & " gave no password.")
        End If
        lastSessionId += 1
        sessions(lastSessionId) = keys.Next()
        Return {"SessionData", "sessionId", lastSessionId, "sessionKey", sessions(lastSessionId), "target", baseAddress & "/v1/services"}
    End Function

    Private Function ValidateSql(ByVal method As XmlElement) As Object()
        Dim sessionId As Integer = CInt(method("a_sessionId").InnerText)
        If Not sessions.ContainsKey(sessionId) OrElse sessions(sessionId) <> CInt(method("a_sessionKey").InnerText) Then
            Throw New ArgumentException("Unknown session " & sessionId & ".")
        End If
        Dim sql As String = method("a_SQL").InnerText
        Dim standard As Integer = Conformance(sql)
        Dim report As String = "<p>Statement:<br/>" & WebUtility.HtmlEncode(sql) & "</p><p>The statement is " & Verdicts(standard) & ".</p>"
        Return {"ValidatorResult", "data", report, "standard", standard}
    End Function

    ' 0: not a statement that Core SQL-99 knows; 2: uses a feature outside Core; else 1.
    Private Shared Function Conformance(ByVal sql As String) As Integer
        Dim words As New List(Of String)
        For Each word As Match In Regex.Matches(sql.ToUpperInvariant(), "\w+")
            words.Add(word.Value)
        Next
        If words.Count = 0 OrElse Not Statements.Contains(words(0)) Then Return 0
        Return If(words.Exists(Function(w) Extensions.Contains(w)), 2, 1)
    End Function
End Class
