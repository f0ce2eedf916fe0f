' Stand-in for the clearing web service that MTS_WebService calls; it is not the real service.
' A small SOAP server on loopback (HttpListener) that answers every operation of the client
' class and does the service's work in memory for one terminal, the one in WS-Demo.INI beside
' it (line 1 terminal number, line 2 password). Start: MTSServiceStub.exe [port], 8089 by
' default; the service is then at http://localhost:<port>/MTS_WebService.asmx.
Public Class ServiceStub

    ' The operations' result codes other than 0, and the 3-character answer codes of a charge.
    Private Const WrongTerminal As Integer = 1, UnknownID As Integer = 2, NoRequest As Integer = 3,
        UnknownCode As Integer = 4, TokenNotFound As Integer = 5, TokenOfOtherCard As Integer = 6,
        EmptyField As Integer = 7, UnknownCommand As Integer = 8, UnknownLink As Integer = 9

    Private Shared ReadOnly Descriptions As New Dictionary(Of String, String) From {
        {"1", "Wrong terminal number or password"}, {"2", "Unknown transaction ID"},
        {"3", "No request was sent for this transaction ID"}, {"4", "Unknown error code"},
        {"5", "Token not found"}, {"6", "The token stands for another card number"},
        {"7", "A required field is empty"}, {"8", "Unknown token command"}, {"9", "Unknown download link"},
        {"000", "Approved"}, {"001", "Card number is not valid"}, {"002", "Card expired or expiry not MMYY"},
        {"003", "Sum must be above 0"}, {"004", "Batch line is not card,expiry,sum"}}

    ' The ByRef parameters of each operation: sent with the request and returned in the answer.
    Private Shared ReadOnly OutNames As New Dictionary(Of String, String()) From {
        {"MTS_GetTransactionID", {"TransactionID"}}, {"MTS_GetErrorDescription", {"ErrorDesc"}},
        {"MTS_GetTransactionResults", {"Answer", "MerchantNote", "ClientNote"}},
        {"MTS_CC_Transaction", {"Answer", "MerchantNote", "ClientNote"}},
        {"MTS_GetMultiTransactionResults", {"Answer"}}, {"MTS_TokenHandler", {"Token"}},
        {"MTS_GetTerminalDB", {"DownloadLink"}}, {"MTS_GetTerminalInfo", {"Model", "OSver"}}}

    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

    Private Class Transaction
        Public Answer, MerchantNote, ClientNote, Batch As String
        Public Notes As String()
        Public Acknowledged, Transmitted As Boolean
    End Class

    Private Class TokenEntry
        Public Token, PAN As String
        Public Deleted As Boolean
    End Class

    Private ReadOnly listener As New HttpListener
    Private ReadOnly terminal, password As String
    Private ReadOnly transactions As New Dictionary(Of String, Transaction)
    Private ReadOnly tokens As New List(Of TokenEntry)
    Private ReadOnly links As New HashSet(Of String)
    Private ReadOnly random As New Random

    Public Shared Sub Main(ByVal args() As String)
        Dim port As String = If(args.Length > 0, args(0), "8089")
        Dim stub As New ServiceStub(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WS-Demo.INI"))
        stub.Start("http://localhost:" & port & "/")
        Console.WriteLine("MTS_WebService stand-in at http://localhost:" & port & "/MTS_WebService.asmx")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub New(ByVal iniPath As String)
        Dim lines() As String = File.ReadAllLines(iniPath)
        terminal = lines(0)
        password = lines(1)
    End Sub

    ''' <summary>Listens on the prefix (http://localhost:port/) and answers on a background thread.</summary>
    Public Sub Start(ByVal prefix As String)
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim serving As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        serving.Start()
    End Sub

    Private Sub Serve()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim request As New XmlDocument
            Dim reply As New MemoryStream
            Using writer As XmlWriter = XmlWriter.Create(reply, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
                writer.WriteStartElement("soap", "Envelope", SoapNs)
                writer.WriteStartElement("soap", "Body", SoapNs)
                Try
                    request.Load(context.Request.InputStream)
                    ' The wrapped request: one element named after the operation, a child per parameter.
                    Dim operation As XmlElement = CType(request.GetElementsByTagName("Body", SoapNs)(0), XmlElement).FirstChild
                    Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    For Each parameter As XmlElement In operation.ChildNodes
                        values(parameter.LocalName) = parameter.InnerText
                    Next
                    Dim result As Integer = Answer(operation.LocalName, values, "http://" & context.Request.Url.Authority & "/")
                    writer.WriteStartElement(operation.LocalName & "Response", operation.NamespaceURI)
                    writer.WriteElementString(operation.LocalName & "Result", operation.NamespaceURI, result.ToString())
                    If OutNames.ContainsKey(operation.LocalName) Then
                        For Each name As String In OutNames(operation.LocalName)
                            If values.ContainsKey(name) Then writer.WriteElementString(name, operation.NamespaceURI, values(name))
                        Next
                    End If
                    writer.WriteEndElement()
                Catch ex As Exception
                    context.Response.StatusCode = 500
                    writer.WriteStartElement("soap", "Fault", SoapNs)
                    writer.WriteElementString("faultcode", "soap:Server")
                    writer.WriteElementString("faultstring", ex.Message)
                    writer.WriteEndElement()
                End Try
                writer.WriteEndDocument()
            End Using
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.ContentLength64 = reply.Length
            context.Response.OutputStream.Write(reply.ToArray(), 0, CInt(reply.Length))
            context.Response.Close()
        Loop
    End Sub

    Private Shared Function Value(ByVal values As Dictionary(Of String, String), ByVal name As String) As String
        Return If(values.ContainsKey(name), values(name), "")
    End Function

    ''' <summary>Does the operation's work; the out-values go into values under their names.</summary>
    Private Function Answer(ByVal operation As String, ByVal values As Dictionary(Of String, String), ByVal baseUrl As String) As Integer
        If operation = "MTS_GetErrorDescription" Then
            Dim description As String = Nothing
            If Not Descriptions.TryGetValue(Value(values, "ErrorCode"), description) Then Return UnknownCode
            values("ErrorDesc") = description
            Return 0
        End If
        If Value(values, "TerminalNum") <> terminal OrElse Value(values, "Password") <> password Then Return WrongTerminal
        Dim trans As Transaction = Nothing
        If operation = "MTS_GetTransactionID" Then
            values("TransactionID") = Guid.NewGuid().ToString("N")
            transactions.Add(values("TransactionID"), New Transaction)
            Return 0
        ElseIf values.ContainsKey("TransactionID") AndAlso Not transactions.TryGetValue(values("TransactionID"), trans) Then
            Return UnknownID
        End If
        Select Case operation
            Case "MTS_Ping"
            Case "MTS_PutTransactionRequest"
                Charge(trans, values)
            Case "MTS_GetTransactionResults", "MTS_CC_Transaction"
                ' The one-step charge puts the request and answers as the results do.
                If operation = "MTS_CC_Transaction" Then Charge(trans, values)
                If trans.Answer Is Nothing Then Return NoRequest
                values("Answer") = trans.Answer
                values("MerchantNote") = trans.MerchantNote
                values("ClientNote") = trans.ClientNote
            Case "MTS_PutTransactionAcknowledge"
                trans.Acknowledged = True
            Case "MTS_Transmit"
                trans.Transmitted = True
            Case "MTS_SendNotes"
                trans.Notes = {Value(values, "MerchantNote"), Value(values, "ClientNote"), Value(values, "ClientEmail")}
            Case "MTS_PutMultiTransactionRequest"
                trans.Batch = Value(values, "RequestBuffer")
            Case "MTS_GetMultiTransactionResults"
                If trans.Batch Is Nothing Then Return NoRequest
                ' One answer line a request line (card,expiry,sum): its code, then the line.
                Dim answers As New List(Of String)
                For Each line As String In trans.Batch.Split(ControlChars.Lf)
                    line = line.TrimEnd(ControlChars.Cr)
                    If line = "" Then Continue For
                    Dim fields() As String = line.Split(","c)
                    Dim sum As Double
                    answers.Add(If(fields.Length = 3 AndAlso Double.TryParse(fields(2), NumberStyles.Float, CultureInfo.InvariantCulture, sum),
                                   Decide(fields(0), fields(1), sum), "004") & "," & line)
                Next
                values("Answer") = String.Join(vbLf, answers)
            Case "MTS_TokenHandler"
                Return TokenHandler(CType(CInt(Value(values, "OPcode")), TokenCommand), values)
            Case "MTS_GetTerminalInfo"
                values("Model") = "MTS stand-in terminal " & terminal
                values("OSver") = Environment.OSVersion.VersionString
            Case "MTS_GetTerminalDB"
                values("DownloadLink") = baseUrl & "TerminalDB/" & Guid.NewGuid().ToString("N") & ".zip"
                links.Add(values("DownloadLink"))
            Case "MTS_TerminalDB_Ack"
                If Not links.Remove(Value(values, "DownloadLink")) Then Return UnknownLink
            Case Else
                Throw New NotSupportedException("Unknown operation " & operation)
        End Select
        Return 0
    End Function

    ''' <summary>Decides a charge from its card data; the answer and both slips are kept for its ID.</summary>
    Private Sub Charge(ByVal trans As Transaction, ByVal values As Dictionary(Of String, String))
        Dim card As String = Value(values, "CardNum")
        Dim sum As Double = Double.Parse(Value(values, "TransSum"), CultureInfo.InvariantCulture)
        Dim code As String = Decide(card, Value(values, "CardExpiry"), sum)
        Dim approval As String = Value(values, "ApprovalCode")
        If approval = "" Then approval = random.Next(1000000, 10000000).ToString()
        trans.Answer = code & " " & Descriptions(code) & If(code = "000", "; approval " & approval, "")
        ' The slips: vbLf-ended lines built from the request.
        Dim lines As String = "Terminal " & terminal & vbLf &
            "Card " & New String("*"c, Math.Max(card.Length - 4, 0)) & Right(card, 4) & vbLf &
            "Sum " & sum.ToString("0.00", CultureInfo.InvariantCulture) & " " & Value(values, "ISO_Currency") & vbLf &
            "Payments " & Value(values, "NumOfFixedPayments") & vbLf &
            If(code = "000", "Approval " & approval, "Declined " & code) & vbLf
        trans.MerchantNote = "Merchant copy" & vbLf & lines
        trans.ClientNote = "Customer copy" & vbLf & lines
    End Sub

    ''' <summary>"000" when the card number passes the Luhn check, the expiry MMYY is not past and the sum is above 0.</summary>
    Private Shared Function Decide(ByVal card As String, ByVal expiry As String, ByVal sum As Double) As String
        Dim total As Integer = 0
        For i As Integer = 0 To card.Length - 1
            Dim digit As Integer = AscW(card(card.Length - 1 - i)) - AscW("0"c)
            If digit < 0 OrElse digit > 9 Then Return "001"
            If i Mod 2 = 1 Then digit = If(digit * 2 > 9, digit * 2 - 9, digit * 2)
            total += digit
        Next
        If card.Length < 12 OrElse total Mod 10 <> 0 Then Return "001"
        Dim month, year As Integer
        If expiry.Length <> 4 OrElse Not Integer.TryParse(expiry.Substring(0, 2), month) OrElse
            Not Integer.TryParse(expiry.Substring(2), year) OrElse month < 1 OrElse month > 12 OrElse
            New Date(2000 + year, month, 1).AddMonths(1) <= Date.Today Then Return "002"
        If sum <= 0 Then Return "003"
        Return "000"
    End Function

    Private Function TokenHandler(ByVal command As TokenCommand, ByVal values As Dictionary(Of String, String)) As Integer
        Dim token As String = Value(values, "Token"), pan As String = Value(values, "PAN")
        Dim entry As TokenEntry = tokens.Find(Function(t) Not t.Deleted AndAlso t.Token = token)
        Select Case command
            Case TokenCommand.GetToken
                If pan = "" Then Return EmptyField
                If entry IsNot Nothing AndAlso entry.PAN <> pan Then Return TokenOfOtherCard
                If entry Is Nothing Then
                    If token = "" Then token = Guid.NewGuid().ToString("N").Substring(0, 16).ToUpperInvariant()
                    tokens.Add(New TokenEntry With {.Token = token, .PAN = pan})
                End If
                values("Token") = token
            Case TokenCommand.DeleteToken, TokenCommand.ReplacePAN, TokenCommand.DeleteTokenbyCC
                If entry Is Nothing Then Return TokenNotFound
                If command = TokenCommand.DeleteTokenbyCC AndAlso entry.PAN <> pan Then Return TokenOfOtherCard
                If command = TokenCommand.ReplacePAN Then
                    If Value(values, "AltPan") = "" Then Return EmptyField
                    entry.PAN = values("AltPan")
                Else
                    entry.Deleted = True
                End If
            Case TokenCommand.QueryTokens
                values("Token") = String.Join(vbLf, tokens.Select(Function(t) t.Token & " " & t.PAN & If(t.Deleted, " deleted", "")))
            Case TokenCommand.DeleteAll
                tokens.ForEach(Sub(t) t.Deleted = True)
            Case TokenCommand.VACUUM
                tokens.RemoveAll(Function(t) t.Deleted)
            Case TokenCommand.GetTokenbyPAN
                entry = tokens.Find(Function(t) Not t.Deleted AndAlso t.PAN = pan)
                If entry Is Nothing Then Return TokenNotFound
                values("Token") = entry.Token
            Case Else
                Return UnknownCommand
        End Select
        Return 0
    End Function
End Class
