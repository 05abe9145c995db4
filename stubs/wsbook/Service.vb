' Stand-in for the outside wsbook SOAP service, which can't be had here. It answers SOAP 1.1
' document/literal wrapped POSTs to /wsbook.asmx, reading the operation and its parameters by
' element name and writing the library's own message classes with XmlSerializer.

''' <summary>The markets that the stand-in keeps, as read from markets.xml.</summary>
<XmlType([Namespace]:=Service.ServiceNamespace), XmlRoot("markets", [Namespace]:=Service.ServiceNamespace)>
Public Class Markets
    <XmlElement("MarketBook")> Public Books() As MarketBook
    <XmlElement("clsVisitedEvents")> Public Catalogue() As clsVisitedEvents
    <XmlElement("clsLineMarketsData")> Public LineMarkets() As clsLineMarketsData
End Class

Public Class Service
    Public Const ServiceNamespace As String = "http://thenewws.org/"
    Private Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"

    Private ReadOnly listener As New HttpListener()
    Private ReadOnly data As Markets

    Public Sub New(ByVal prefix As String)
        listener.Prefixes.Add(prefix)
        Using reader As New StreamReader(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "markets.xml"))
            data = CType(New XmlSerializer(GetType(Markets)).Deserialize(reader), Markets)
        End Using
    End Sub

    Public Sub Start()
        listener.Start()
        Dim loopThread As New Threading.Thread(AddressOf Listen)
        loopThread.IsBackground = True
        loopThread.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Listen()
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
                Return
            End Try
            Threading.ThreadPool.QueueUserWorkItem(Sub() Handle(context))
        End While
    End Sub

    Private Sub Handle(ByVal context As HttpListenerContext)
        Dim operation As XElement = XDocument.Load(context.Request.InputStream).Root.
            Element(XName.Get("Body", SoapNamespace)).Elements().First()
        Dim name As String = operation.Name.LocalName
        Try
            Dim result As Object = Answer(name, operation.Elements().ToList())
            Reply(context, 200, Sub(writer)
                                    writer.WriteStartElement(name & "Response", ServiceNamespace)
                                    Dim root As New XmlRootAttribute(name & "Result") With {.Namespace = ServiceNamespace}
                                    Call New XmlSerializer(result.GetType(), root).Serialize(writer, result)
                                    writer.WriteEndElement()
                                End Sub)
        Catch ex As ArgumentException
            Reply(context, 500, Sub(writer)
                                    writer.WriteStartElement("soap", "Fault", SoapNamespace)
                                    writer.WriteElementString("faultcode", "soap:Client")
                                    writer.WriteElementString("faultstring", ex.Message)
                                    ' A fault with no detail element is about a header, by SOAP 1.1.
                                    writer.WriteElementString("detail", "")
                                    writer.WriteEndElement()
                                End Sub)
        End Try
    End Sub

    Private Function Answer(ByVal name As String, ByVal parameters As List(Of XElement)) As Object
        Select Case name
            Case "GD0"
                Return Book(Value(parameters, "n"))
            Case "GDNew3"
                Return Book(Value(parameters, "Scd"))
            Case "GD4"
                Return Book(Value(parameters, "c"))
            Case "GDNew2"
                Dim ids As XElement = parameters.FirstOrDefault(Function(p) p.Name.LocalName = "marketIds")
                If ids Is Nothing Then Return New MarketBook() {}
                Return ids.Elements().Select(Function(id) Book(id.Value)).ToArray()
            Case "GetTheMarketCateloge"
                Dim id As String = Value(parameters, "strData")
                Dim entry As clsVisitedEvents = data.Catalogue.FirstOrDefault(Function(c) c.marketId = id)
                If entry Is Nothing Then Throw Unknown(id)
                Return entry
            Case "GDNew5"
                Return Book(Value(parameters, "Scd")).Runners.Select(AddressOf Session).ToArray()
            Case "GDNFList"
                Return data.LineMarkets
            Case "GDNew4", "GDNew6", "GDNF", "clsGetTheMC", "gtd1"
                Return String.Join("|", parameters.Select(Function(p) p.Value))
        End Select
        Throw New ArgumentException("Unknown operation '" & name & "'")
    End Function

    Private Shared Function Value(ByVal parameters As List(Of XElement), ByVal name As String) As String
        Dim element As XElement = parameters.FirstOrDefault(Function(p) p.Name.LocalName = name)
        Return If(element Is Nothing, Nothing, element.Value)
    End Function

    Private Function Book(ByVal id As String) As MarketBook
        Dim found As MarketBook = data.Books.FirstOrDefault(Function(b) b.MarketId = id)
        If found Is Nothing Then Throw Unknown(id)
        Return found
    End Function

    Private Shared Function Unknown(ByVal id As String) As ArgumentException
        Return New ArgumentException("Unknown market id '" & id & "'")
    End Function

    Private Shared Function Session(ByVal runner As Runner) As clsSessionData
        Dim lay As PriceSize = runner.ExchangePrices?.AvailableToLay?.FirstOrDefault()
        Dim back As PriceSize = runner.ExchangePrices?.AvailableToBack?.FirstOrDefault()
        Return New clsSessionData With {
            .SelectionId = runner.SelectionId.ToString(Globalization.CultureInfo.InvariantCulture),
            .RunnerName = runner.RunnerName,
            .LayPrice1 = Invariant(lay?.Price), .LaySize1 = Invariant(lay?.Size),
            .BackPrice1 = Invariant(back?.Price), .BackSize1 = Invariant(back?.Size),
            .GameStatus = runner.Status.ToString()}
    End Function

    Private Shared Function Invariant(ByVal number As Double?) As String
        Return If(number.HasValue, number.Value.ToString(Globalization.CultureInfo.InvariantCulture), Nothing)
    End Function

    Private Shared Sub Reply(ByVal context As HttpListenerContext, ByVal status As Integer, ByVal writeBody As Action(Of XmlWriter))
        Dim stream As New MemoryStream()
        Using writer As XmlWriter = XmlWriter.Create(stream, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            writer.WriteStartElement("soap", "Envelope", SoapNamespace)
            writer.WriteStartElement("soap", "Body", SoapNamespace)
            writeBody(writer)
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Using
        Dim bytes() As Byte = stream.ToArray()
        context.Response.StatusCode = status
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub
End Class
