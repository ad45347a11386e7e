' A plain stand-in for the remote Sign11Srv signing service, which cannot be had here. It answers
' createSA11 and buildEnvelope11 over SOAP 1.1 on an HttpListener prefix, computing every answer
' from the request; it checks no credential or signature. It reads requests with the library's
' types but writes answers by hand in the service's element names, so that a client whose types
' read other names fails.
Public Class Sign11SrvStandIn
    Const Ns As String = "http://service.cloud.qualeren.com/"
    Const Soap As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly listener As New HttpListener()

    Shared Sub Main(args() As String)
        Dim service As New Sign11SrvStandIn(args(0))
        Console.WriteLine("Sign11Srv stand-in listening on " & args(0))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Sub New(prefix As String)
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim worker As New Thread(AddressOf Serve) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Using context.Response
                Answer(context)
            End Using
        Loop
    End Sub

    Private Shared Sub Answer(context As HttpListenerContext)
        Dim request As New XmlDocument()
        request.Load(context.Request.InputStream)
        Dim operation = CType(request.DocumentElement("Body", Soap).FirstChild, XmlElement)
        Dim output As New IO.MemoryStream()
        Using writer = XmlWriter.Create(output)
            writer.WriteStartElement("s", "Envelope", Soap)
            writer.WriteStartElement("s", "Body", Soap)
            Try
                Dim credantial = Read(Of credential)(operation("credantial"))
                If credantial Is Nothing OrElse String.IsNullOrEmpty(credantial.userId) Then Throw New ArgumentException("credantial has no userId")
                Dim answers As New List(Of String)
                Dim isCreateSA11 = operation.LocalName = "createSA11"
                If isCreateSA11 Then
                    Dim saInfo = Read(Of saBuilderLegacy)(operation("saInfo"))
                    answers.Add(Convert.ToBase64String(SignedAttributes(saInfo.origHash, saInfo.now)))
                Else
                    For Each eb As XmlElement In operation.GetElementsByTagName("eb")
                        answers.Add(Convert.ToBase64String(Envelope(Read(Of envelopeBuilder)(eb))))
                    Next
                End If
                writer.WriteStartElement(operation.LocalName & "Response", Ns)
                writer.WriteStartElement("return", "")
                For Each result As String In answers
                    If isCreateSA11 Then writer.WriteString(result) Else writer.WriteElementString("envelopes", "", result)
                Next
            Catch ex As Exception
                context.Response.StatusCode = 500
                writer.WriteStartElement("s", "Fault", Soap)
                writer.WriteElementString("faultcode", "s:Server")
                writer.WriteElementString("faultstring", ex.Message)
                writer.WriteStartElement("detail")
                writer.WriteStartElement("WSException", Ns)
                writer.WriteElementString("message", "", ex.Message)
            End Try
        End Using
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.OutputStream.Write(output.ToArray(), 0, CInt(output.Length))
    End Sub

    Private Shared Function Read(Of T)(element As XmlElement) As T
        If element Is Nothing Then Return Nothing
        Dim root As New XmlRootAttribute(element.LocalName) With {.Namespace = element.NamespaceURI}
        Return CType(New XmlSerializer(GetType(T), root).Deserialize(New XmlNodeReader(element)), T)
    End Function

    Private Shared Function Bytes(value As String, name As String) As Byte()
        Try
            Return Convert.FromBase64String(value)
        Catch ex As Exception
            Throw New ArgumentException(name & " is not Base64")
        End Try
    End Function

    ' The SET OF Attribute that CMS signs: content-type id-data, signing-time, message-digest.
    Private Shared Function SignedAttributes(origHash As String, now As Long) As Byte()
        Dim digest = Bytes(origHash, "origHash")
        Dim writer As New AsnWriter(AsnEncodingRules.DER)
        writer.PushSetOf()
        Attribute(writer, "1.2.840.113549.1.9.3", Sub(value) value.WriteObjectIdentifier("1.2.840.113549.1.7.1"))
        Attribute(writer, "1.2.840.113549.1.9.5", Sub(value) value.WriteUtcTime(DateTimeOffset.FromUnixTimeMilliseconds(now)))
        Attribute(writer, "1.2.840.113549.1.9.4", Sub(value) value.WriteOctetString(digest))
        writer.PopSetOf()
        Return writer.Encode()
    End Function

    Private Shared Sub Attribute(writer As AsnWriter, type As String, writeValue As Action(Of AsnWriter))
        writer.PushSequence()
        writer.WriteObjectIdentifier(type)
        writer.PushSetOf()
        writeValue(writer)
        writer.PopSetOf()
        writer.PopSequence()
    End Sub

    Private Shared Function Envelope(eb As envelopeBuilder) As Byte()
        Dim signature = Bytes(eb.signed, "signed")
        Dim writer As New AsnWriter(AsnEncodingRules.DER)
        writer.PushSequence()
        writer.WriteEncodedValue(SignedAttributes(eb.origHash, eb.now))
        writer.WriteCharacterString(UniversalTagNumber.UTF8String, eb.certId)
        writer.WriteOctetString(signature)
        writer.PopSequence()
        Return writer.Encode()
    End Function
End Class
