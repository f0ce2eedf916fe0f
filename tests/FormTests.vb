''' <summary>The program's jobs, tab by tab, as a user runs them against the service stand-in.</summary>
Public Class FormTests
    ''' <summary>Fills tab 2 with a charge the stand-in approves (the form's own card), and gets its ID.</summary>
    Private Shared Sub NewCharge(ByVal demo As DemoForm, Optional ByVal card As String = "4580000000000000")
        demo("CardNum").Text = card
        demo("Expiry").Text = Date.Today.AddYears(2).ToString("MMyy")
        demo("Sum").Text = "12.34"
        ' Button3 gets the transaction ID that the charge buttons then send.
        demo.Click("Button3")
    End Sub

    <Fact>
    Public Sub StartFillsTerminalUrlAndLists()
        Using demo As New DemoForm
            Assert.Equal(Terminal, demo("TerminalNum").Text)
            Assert.Equal(Password, demo("txtPassword").Text)
            Assert.Equal(ServiceUrl, demo("lblwsURL").Text)
            Assert.Equal("ILS", demo("cmbCurrency").Text)
            Assert.Equal(8, CType(demo("cmbJprm"), ComboBox).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutIniSaysSoAndEnds()
        ' CreateDirectory also succeeds when the folder already exists, so repeated runs reuse it.
        ' The folder holds no WS-Demo.INI.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ws-demo-no-ini")).FullName
        ' The test assembly itself is run under mono as the program, with this folder as its
        ' working directory.
        Dim child As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WSDemo.Tests.exe") & """") With {
            .WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using run As Process = Process.Start(child)
            ' Standard output and standard error are joined, so the path may be reported on
            ' either. A crash would not give exit code 0.
            Dim output As String = run.StandardOutput.ReadToEnd() & run.StandardError.ReadToEnd()
            run.WaitForExit()
            Assert.Contains("C:\WS-Demo.INI", output)
            Assert.Equal(0, run.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorCodeIsDescribed()
        Using demo As New DemoForm
            demo("ErrorCode").Text = "001"
            demo.Click("Button1")
            Assert.Equal("Card number is not valid", demo("ErrorDesc").Text)
            demo("ErrorCode").Text = "999"
            demo.Click("Button1")
            Assert.Equal("שגיאה בממשק", demo("ErrorDesc").Text)
        End Using
    End Sub

    <Fact>
    Public Sub TransactionIDIsNewEachTimeAndEmptiedOnFailure()
        Using demo As New DemoForm
            demo.Click("Button3")
            Dim first As String = demo("TransID").Text
            demo.Click("Button3")
            Assert.NotEqual("", first)
            Assert.NotEqual(first, demo("TransID").Text)
            demo.Form.TELNERA_Test_Password = "wrong"
            demo.Click("Button3")
            Assert.Equal("", demo("TransID").Text)
        End Using
    End Sub

    <Fact>
    Public Sub TwoStepChargeMovesTheIDToResults()
        Using demo As New DemoForm
            NewCharge(demo)
            Dim id As String = demo("TransID").Text
            ' Button2 sends the request and moves the ID into TransactionID, leaving TransID
            ' empty.
            Assert.Equal({"עיסקה הועברה לחיוב בשרת בהצלחה"}, demo.Click("Button2"))
            Assert.Equal(id, demo("TransactionID").Text)
            Assert.Equal("", demo("TransID").Text)
            ' The second click has no ID and is refused before anything is sent.
            Assert.Equal({"קודם יצר קוד עסקה"}, demo.Click("Button2"))
        End Using
    End Sub

    <Fact>
    Public Sub PaymentsFieldEnablesTheOtherPayments()
        Using demo As New DemoForm
            demo("txtTaslumim").Text = "3"
            ' A payment count above 1 enables both extra payment fields. Going back to 1 disables
            ' them and clears the value typed into them.
            Assert.True(demo("txtTashlum1").Enabled AndAlso demo("txtTashlumN").Enabled)
            demo("txtTashlum1").Text = "10"
            demo("txtTaslumim").Text = "1"
            Assert.False(demo("txtTashlum1").Enabled OrElse demo("txtTashlumN").Enabled)
            Assert.Equal("", demo("txtTashlum1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub OneStepChargeShowsTheAnswer()
        Using demo As New DemoForm
            NewCharge(demo)
            Dim shown As List(Of String) = demo.Click("Button10")
            ' The one-step charge answers in the same call, so the answer text comes back at once
            ' and the used ID is cleared.
            Assert.StartsWith("000 Approved", shown.Single())
            Assert.Equal("", demo("TransID").Text)
        End Using
    End Sub

    <Fact>
    Public Sub RefusedChargesShowCodeAndDescription()
        Using demo As New DemoForm
            ' One step with no transaction ID: the service doesn't know the empty ID.
            Assert.Equal({"העברת עסקה לחיוב בשרת נכשלה" & vbCrLf & "2" & vbCrLf & "Unknown transaction ID"}, demo.Click("Button10"))
            ' Two steps with a wrong password.
            NewCharge(demo)
            demo("Password").Text = "wrong"
            Assert.Equal({"העברת עסקה לחיוב בשרת נכשלה" & vbCrLf & "1" & vbCrLf & "Wrong terminal number or password"}, demo.Click("Button2"))
        End Using
    End Sub

    <Fact>
    Public Sub TransmitNeedsAnID()
        Using demo As New DemoForm
            Assert.Equal({"קודם יצר קוד עסקה"}, demo.Click("btnTransmit"))
            demo.Click("Button3")
            ' Once Button3 has filled in an ID, the transmit succeeds.
            Assert.Equal({"השידור הועבר לשרת בהצלחה"}, demo.Click("btnTransmit"))
        End Using
    End Sub

    <Fact>
    Public Sub ResultsShowAnswerAndSlipsAndOpenThem()
        Using demo As New DemoForm
            NewCharge(demo)
            demo.Click("Button2")
            CType(demo("CheckBox1"), CheckBox).Checked = True
            ' Success shows no message. With CheckBox1 checked, both slips are also written to
            ' files and opened.
            Assert.Empty(demo.Click("Button4"))
            Assert.Equal("000", demo("ErrCode").Text)
            Assert.Equal("Approved", demo("ErrDesc").Text)
            Assert.StartsWith("000 Approved; approval ", demo("txtANS").Text)
            ' Each slip line ends in CR LF; nothing follows the last line feed.
            Dim approval As String = demo("txtANS").Text.Substring("000 Approved; approval ".Length)
            Assert.Equal("Customer copy" & vbCrLf & "Terminal " & Terminal & vbCrLf & "Card ************0000" & vbCrLf &
                         "Sum 12.34 ILS" & vbCrLf & "Payments 1" & vbCrLf & "Approval " & approval & vbCrLf, demo("txtCNote").Text)
            Assert.StartsWith("Merchant copy" & vbCrLf, demo("txtMNote").Text)
            ' The merchant slip is saved in the program's startup folder with exactly the text
            ' shown.
            Dim slip As String = Application.StartupPath & "\" & "mnote.txt"
            Assert.Equal(demo("txtMNote").Text, File.ReadAllText(slip))
            ' Mono drops the "\" from the paths it hands to Notepad.
            Assert.Equal({Application.StartupPath & "cnote.txt", Application.StartupPath & "mnote.txt"}, Opened())
            ' Both slip files are removed, so later runs start without them.
            File.Delete(slip)
            File.Delete(Application.StartupPath & "\" & "cnote.txt")
        End Using
    End Sub

    <Fact>
    Public Sub ResultsOfDeclinedUnknownAndMissingIDs()
        Using demo As New DemoForm
            ' Without a charge ID the form refuses at once.
            Assert.Equal({"קודם בצע עיסקה"}, demo.Click("Button4"))
            NewCharge(demo, "4580000000000001")
            demo.Click("Button2")
            demo.Click("Button4")
            Assert.Equal("001", demo("ErrCode").Text)
            Assert.Equal("Card number is not valid", demo("ErrDesc").Text)
            Assert.EndsWith("Declined 001" & vbCrLf, demo("txtMNote").Text)
            demo("TransactionID").Text = "unknown"
            ' For a result other than 0, the form shows Error and the code on one line and the
            ' description on the next.
            Assert.Equal({"Error 2" & vbCrLf & "Unknown transaction ID"}, demo.Click("Button4"))
        End Using
    End Sub

    <Fact>
    Public Sub AcknowledgeClearsTheIDOnSuccessOnly()
        Using demo As New DemoForm
            demo("TransactionID").Text = "unknown"
            Assert.Equal({"הודעת אישור לא נשלחה לשרת"}, demo.Click("Button7"))
            Assert.Equal("unknown", demo("TransactionID").Text)
            NewCharge(demo)
            demo.Click("Button2")
            Assert.Equal({"הודעת אישור נשלחה לשרת בהצלחה"}, demo.Click("Button7"))
            Assert.Equal("", demo("TransactionID").Text)
        End Using
    End Sub
End Class
