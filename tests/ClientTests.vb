''' <summary>The client class's jobs that Form1 doesn't reach, against the service stand-in.</summary>
Public Class ClientTests
    Private Shared Function Client() As MTS_WebService
        ' The service is started before each new client is made. Every test gets a fresh client,
        ' so handlers and Url changes do not carry over between tests.
        StartService()
        Return New MTS_WebService
    End Function

    ''' <summary>Lets the Completed events in, whichever context they are posted to.</summary>
    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        ' Polls for at most 10 seconds, pumping messages between checks. On timeout it returns
        ' without failing, and the caller's next assertion then meets Nothing.
        Dim giveUp As Date = Now.AddSeconds(10)
        While Not done() AndAlso Now < giveUp
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub NotesAndTerminalDatabase()
        Dim ws As MTS_WebService = Client()
        Dim id As String = "", link As String = ""
        ' The new ID comes back through the ByRef argument.
        ws.MTS_GetTransactionID(Terminal, Password, id)
        Assert.Equal(0, ws.MTS_SendNotes(Terminal, Password, id, "merchant", "customer", "customer@localhost"))
        Assert.Equal(0, ws.MTS_GetTerminalDB(Terminal, Password, link, "zip"))
        Assert.StartsWith("http://localhost:18089/TerminalDB/", link)
        Assert.Equal(0, ws.MTS_TerminalDB_Ack(Terminal, Password, link))
    End Sub

    <Fact>
    Public Sub AsyncCallsReportResultAndOutValues()
        Dim ws As MTS_WebService = Client()
        Dim id As MTS_GetTransactionIDCompletedEventArgs = Nothing
        Dim results As MTS_GetTransactionResultsCompletedEventArgs = Nothing
        AddHandler ws.MTS_GetTransactionIDCompleted, Sub(sender, e) id = e
        AddHandler ws.MTS_GetTransactionResultsCompleted, Sub(sender, e) results = e
        ws.MTS_GetTransactionIDAsync(Terminal, Password, "")
        WaitFor(Function() id IsNot Nothing)
        Assert.Equal(0, id.Result)
        ws.MTS_PutTransactionRequest(Terminal, Password, id.TransactionID, "4580000000000000", "1299", 5, 0, "", "", "", "1", "ILS", 1, "", 0, 0, 1, "", 0, "", "", "")
        ws.MTS_GetTransactionResultsAsync(Terminal, Password, id.TransactionID, "", "", "")
        WaitFor(Function() results IsNot Nothing)
        Assert.Equal(0, results.Result)
        Assert.StartsWith("000", results.Answer)
        Assert.StartsWith("Merchant copy", results.MerchantNote)
        Assert.StartsWith("Customer copy", results.ClientNote)
    End Sub

    <Fact>
    Public Sub AsyncCallsReportErrorsAndCancels()
        ' A listener that never answers keeps the call open until it is cancelled.
        Dim silent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Port 0 lets the system choose a free port. Nothing ever accepts on this listener, so a
        ' connection waits in its backlog with no reply.
        silent.Start()
        Dim ws As MTS_WebService = Client()
        Dim pinged As MTS_PingCompletedEventArgs = Nothing
        AddHandler ws.MTS_PingCompleted, Sub(sender, e) pinged = e
        ws.Url = "http://localhost:" & CType(silent.LocalEndpoint, Net.IPEndPoint).Port & "/MTS_WebService.asmx"
        Dim state As New Object
        ws.MTS_PingAsync(Terminal, Password, state)
        ' Cancelling with the same state object that was passed to the call marks its completion
        ' as cancelled and hands that object back as UserState.
        ws.CancelAsync(state)
        WaitFor(Function() pinged IsNot Nothing)
        Assert.True(pinged.Cancelled)
        Assert.Same(state, pinged.UserState)
        silent.Stop()
        pinged = Nothing
        ' With the listener stopped, the connection is refused, so the call completes with a
        ' WebException.
        ws.MTS_PingAsync(Terminal, Password)
        WaitFor(Function() pinged IsNot Nothing)
        Assert.IsType(Of Net.WebException)(pinged.Error)
        ' Reading Result from completion arguments that carry an error throws a
        ' TargetInvocationException wrapping that error.
        Assert.Throws(Of Reflection.TargetInvocationException)(Function() pinged.Result)
    End Sub

    <Fact>
    Public Sub CredentialsFollowTheUrl()
        Dim ws As MTS_WebService = Client()
        ' A client whose flag was never set by hand starts with default credentials and loses them
        ' when pointed at another URL. A client whose flag was set by hand keeps it on a new URL.
        Assert.True(ws.UseDefaultCredentials)
        ws.Url = "http://localhost:80/MTS_WebService.asmx"
        Assert.False(ws.UseDefaultCredentials)
        Dim chosen As MTS_WebService = Client()
        chosen.UseDefaultCredentials = True
        chosen.Url = "http://remote.example/MTS_WebService.asmx"
        Assert.True(chosen.UseDefaultCredentials)
    End Sub
End Class
