''' <summary>Tab 4, batch files, and tab 5, tokens and the terminal, against the service stand-in.</summary>
Public Class BatchAndTokenTests
    ''' <summary>
    ''' The request file has a fixed name in the temp folder, so each test that sends a batch
    ''' rewrites the same file, and the answer file's name is derived from it.
    ''' </summary>
    Private ReadOnly requestFile As String = Path.Combine(Path.GetTempPath(), "ws-demo-batch.req")

    ''' <summary>Gets a batch ID and sends a request file of one good and one declined charge.</summary>
    Private Function SendBatch(ByVal demo As DemoForm) As List(Of String)
        File.WriteAllText(requestFile, "4580000000000000,1299,10.00" & vbCrLf & "4580000000000001,1299,5" & vbCrLf)
        demo.Click("Button8")
        demo("txtREQfn").Text = requestFile
        Return demo.Click("Button11")
    End Function

    <Fact>
    Public Sub BatchIDIsFilled()
        Using demo As New DemoForm
            demo.Click("Button8")
            Assert.Equal(32, demo("txtTransID").Text.Length)
        End Using
    End Sub

    <Fact>
    Public Sub RequestFileIsChosen()
        Using demo As New DemoForm
            demo.Click("Button9", Sub(dialog)
                                       ' The exact-type test skips classes derived from ComboBox,
                                       ' and the DropDown style picks an editable box, which the
                                       ' test takes as the dialog's file-name field. Typing the
                                       ' path there and pressing the accept button closes the
                                       ' dialog as a user would.
                                       Dim name As ComboBox = AllControls(dialog).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                       name.Text = requestFile
                                       CType(dialog.AcceptButton, Button).PerformClick()
                                   End Sub)
            Assert.Equal(requestFile, demo("txtREQfn").Text)
        End Using
    End Sub

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        ' Flattens depth-first: each control is followed by all of its descendants, so controls
        ' nested inside panels of the dialog are found too.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    <Fact>
    Public Sub RequestFileIsSentAndNamesTheAnswerFile()
        Using demo As New DemoForm
            ' An empty file name and a path that does not exist are each caught before anything is
            ' sent, and each gives a single message of its own.
            Assert.Equal({"בחר קובץ פעולות"}, demo.Click("Button11"))
            demo("txtREQfn").Text = requestFile & ".missing"
            Assert.Equal({"קובץ חיובים לא נמצא"}, demo.Click("Button11"))
            Dim shown As List(Of String) = SendBatch(demo)
            ' The success message is followed by CR LF and the elapsed whole seconds.
            Assert.Matches("^קובץ חיובים הועבר בהצלחה\r\n\d+ Secs$", shown.Single())
            ' The answer file sits beside the request file with its extension changed, so
            ' ws-demo-batch.req gives ws-demo-batch.TXT.
            Assert.Equal(Path.ChangeExtension(requestFile, "TXT"), demo("txtANSfn").Text)
        End Using
    End Sub

    <Fact>
    Public Sub BatchResultsAreWrittenAndOpened()
        Using demo As New DemoForm
            SendBatch(demo)
            ' With CheckBox2 checked, fetching the results should also open the answer file, and
            ' Opened() then reports it once.
            CType(demo("CheckBox2"), CheckBox).Checked = True
            Assert.StartsWith("קובץ תשובה התקבל בהצלחה", demo.Click("Button12").Single())
            Assert.Equal({"000,4580000000000000,1299,10.00", "001,4580000000000001,1299,5"}, File.ReadAllLines(demo("txtANSfn").Text))
            Assert.Equal({demo("txtANSfn").Text}, Opened())
            demo("txtTransID").Text = "unknown"
            Assert.Equal({"Unknown transaction ID"}, demo.Click("Button12"))
        End Using
    End Sub

    <Fact>
    Public Sub AnswerFileOpensInNotepad()
        Using demo As New DemoForm
            SendBatch(demo)
            ' Button12 must write the answer file first, so that Button5 has a file to open.
            demo.Click("Button12")
            demo.Click("Button5")
            Assert.Equal({demo("txtANSfn").Text}, Opened())
        End Using
    End Sub

    <Fact>
    Public Sub BatchIsAcknowledged()
        Using demo As New DemoForm
            demo.Click("Button8")
            Assert.Equal({"הועבר חיווי לשרת בהצלחה"}, demo.Click("Button6"))
            demo("txtTransID").Text = "unknown"
            Assert.Equal({"חיווי לשרת נכשל"}, demo.Click("Button6"))
        End Using
    End Sub

    <Fact>
    Public Sub TokensAreKeptForCards()
        Using demo As New DemoForm
            demo.Click("btnDelALLtokens")
            demo.Click("btnVACUUM")
            CType(demo("chkSysTokens"), CheckBox).Checked = True
            demo("txtToken").Text = "ignored"
            demo("txtPAN4Token").Text = "4580000000000000"
            ' A successful request shows no message.
            Assert.Empty(demo.Click("btnGetToken"))
            Dim token As String = demo("txtToken").Text
            Assert.Equal(16, token.Length)
            demo("txtToken").Text = ""
            ' With the token field empty, the lookup goes by the card number alone and must find
            ' the same token.
            demo.Click("btnGetTokenByPAN")
            Assert.Equal(token, demo("txtToken").Text)
            demo("txtNewPAN").Text = "4580000000000018"
            ' The number from txtNewPAN replaces the card's number, and the form copies it into
            ' txtPAN4Token.
            demo.Click("btnReplacePAN")
            Assert.Equal("4580000000000018", demo("txtPAN4Token").Text)
            Assert.Equal({token & " 4580000000000018"}, demo.Click("btnQueryTokens"))
            demo("txtPAN4Token").Text = "4580000000000000"
            ' Deleting by card checks that the token belongs to the number given, so the old
            ' number is refused with result 6.
            Assert.Equal({"The token stands for another card number"}, demo.Click("btnDelTokenbyCC"))
            demo("txtPAN4Token").Text = "4580000000000018"
            demo.Click("btnDelTokenbyCC")
            ' A successful delete empties the token field.
            Assert.Equal("", demo("txtToken").Text)
            Assert.Equal({token & " 4580000000000018 deleted"}, demo.Click("btnQueryTokens"))
            demo.Click("btnVACUUM")
            ' After VACUUM the list is empty, so the joined query answer is one empty string,
            ' which is still shown as one message.
            Assert.Equal({""}, demo.Click("btnQueryTokens"))
        End Using
    End Sub

    <Fact>
    Public Sub TokenDeletesAndTheirEmptyFieldRules()
        Using demo As New DemoForm
            demo.Click("btnDelALLtokens")
            demo.Click("btnVACUUM")
            CType(demo("chkSysTokens"), CheckBox).Checked = False
            ' Nothing is sent while the fields a command needs are empty.
            demo("txtPAN4Token").Text = ""
            demo.Click("btnGetToken")
            demo.Click("btnGetTokenByPAN")
            demo.Click("btnDeleteToken")
            demo.Click("btnReplacePAN")
            Assert.Equal("", demo("txtToken").Text)
            ' The token given is kept for the card; deleting it empties the fields.
            demo("txtPAN4Token").Text = "4580000000000000"
            demo("txtToken").Text = "T1"
            demo.Click("btnGetToken")
            Assert.Equal("T1", demo("txtToken").Text)
            demo.Click("btnDeleteToken")
            ' Deleting the token also makes the form clear the card field.
            Assert.Equal("", demo("txtPAN4Token").Text)
            demo("txtToken").Text = "T1"
            ' Every token lookup skips deleted entries, so deleting T1 again finds nothing and
            ' gives result 5.
            Assert.Equal({"Token not found"}, demo.Click("btnDeleteToken"))
            demo("txtPAN4Token").Text = "4580000000000000"
            ' The earlier T1 entry is only marked deleted, so this adds a second live T1 entry for
            ' the same card instead of reviving the first one.
            demo.Click("btnGetToken")
            demo.Click("btnDelALLtokens")
            Assert.Equal("", demo("txtToken").Text)
            ' DeleteAll marks both entries deleted and clears the token field. The query then
            ' lists both entries, joined by LF in one message.
            Assert.Equal({"T1 4580000000000000 deleted" & vbLf & "T1 4580000000000000 deleted"}, demo.Click("btnQueryTokens"))
        End Using
    End Sub

    <Fact>
    Public Sub TerminalInfoNeedsTerminalAndPassword()
        Using demo As New DemoForm
            Assert.Equal({"MTS stand-in terminal " & Terminal & vbCrLf & Environment.OSVersion.VersionString}, demo.Click("btnTerminalINFO"))
            demo("Password").Text = ""
            ' With the password field empty, the form does not call the service and shows its
            ' fill-in message instead.
            Assert.Equal({"נא מלא מספר מסוף וסיסמא"}, demo.Click("btnTerminalINFO"))
        End Using
    End Sub
End Class
