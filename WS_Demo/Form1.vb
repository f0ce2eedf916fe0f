' Windows Forms test client for a card-payment web service, with every call going through the one
' `WS` proxy. Credentials are read from an INI file at load and copied into the single-transaction
' fields and the batch fields. A single transaction needs this order: fetch an ID into `TransID`,
' post the request, which copies the ID into `TransactionID` and clears `TransID`, then read the
' results and acknowledge. Batch work picks a request file, uploads it under the ID in
' `txtTransID`, downloads the answer to a derived .TXT path, and acknowledges. Token and
' terminal-info handlers use the single-transaction credentials.
Imports System
Imports System.Text
Imports System.IO
Public Class Form1
    Public TELNERA_Test_TerminalNUM As String = ""
    Public TELNERA_Test_Password As String = ""
    Public AppPath As String = Application.StartupPath
    ''' <summary>
    ''' Shared proxy used by every handler; the batch handlers change its `Timeout` for one call, so
    ''' that value must be restored before any other handler runs.
    ''' </summary>
    Public WS As New wsdev.MTS_WebService
    Dim MyRandomNumber As New Random(Now.Millisecond)
    ''' <summary>
    ''' Looks up the text for the code typed in `ErrorCode`, using the credentials read at load and
    ''' an empty transaction ID; a nonzero return shows a fixed interface-error message instead.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ErrDesc As String = ""
        If (WS.MTS_GetErrorDescription(TELNERA_Test_TerminalNUM, TELNERA_Test_Password, "", ErrorCode.Text, ErrDesc) = 0) Then
            ErrorDesc.Text = ErrDesc
        Else
            ErrorDesc.Text = "שגיאה בממשק"
        End If
    End Sub

    ''' <summary>
    ''' Fetches a fresh transaction ID into `TransID` using the load-time credentials;
    ''' `Button2_Click` and `btnTransmit_Click` refuse to run while `TransID` is empty, so this must
    ''' be called first.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim TransactionID As String = ""
        If (WS.MTS_GetTransactionID(TELNERA_Test_TerminalNUM, TELNERA_Test_Password, TransactionID) = 0) Then
            TransID.Text = TransactionID
        Else
            TransID.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Posts a single transaction for later processing; its results are read separately by
    ''' `Button4_Click` using the ID saved in `TransactionID`.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim RetCode As Integer = 0
        Dim ErrText As String = ""
        Dim J As Integer = 0
        Dim ZamanT As String = ""
        Dim Teken As String = ""
        Dim MoreData As String = ""
        Dim MoreDataDesc As String = ""
        Dim MislulMutav As String = ""
        Dim MsgDesc As String = ""
        ' The ID is cleared after every post, so each request needs a new ID from `Button3_Click`.
        If (TransID.Text = "") Then
            MsgBox("קודם יצר קוד עסקה")
        Else
            ' Maps the payment-type item to its numeric code: items one to six give 1 to 6, the
            ' seventh gives 8 and the eighth gives 9, so 7 is never sent. Text matching no case
            ' leaves `J` at 0.
            Select Case (cmbTashlumim.Text)
                Case ("רגיל")
                    J = 1
                Case ("ישרא/אמקס-קרדיט/ויזה/דיינרס-עדיף/פלוס-30")
                    J = 2
                Case ("חיוב מיידי")
                    J = 3
                Case ("אשראי מועדון")
                    J = 4
                Case ("סופר קרדיט")
                    J = 5
                Case ("קרדיט/קרדיט תשלומים קבועים")
                    J = 6
                Case ("תשלומים")
                    J = 8
                Case ("עסקת מועדון בתשלומים")
                    J = 9
            End Select
            Dim SugMatbea As Integer = 0
            ' Maps the currency-type item to 0, 1, 2, 4 or 8; unmatched text leaves 0, the same
            ' value as the first item.
            Select Case (cmbSugMatbea.Text)
                Case ("מטבע מיוחד - ISO")
                    SugMatbea = 0
                Case ("שקל")
                    SugMatbea = 1
                Case ("דולר")
                    SugMatbea = 2
                Case ("עסקת תשלומים צמודים לדולר")
                    SugMatbea = 4
                Case ("עסקת תשלומים צמודים למדד")
                    SugMatbea = 8
            End Select
            ' Keeps the ID in `TransactionID` so that `Button4_Click` and `Button7_Click` can
            ' still address this transaction after `TransID` is cleared below.
            TransactionID.Text = TransID.Text
            ' Clears the previous transaction's result fields so stale results are not shown
            ' beside the new request.
            ErrCode.Text = ""
            ErrDesc.Text = ""
            txtMNote.Text = ""
            txtCNote.Text = ""
            txtANS.Text = ""
            ' Numeric boxes go through `Val`, so an empty box sends 0 and "12abc" sends 12.
            ' `cmbJprm.SelectedIndex` is sent as the parameter code because each item's prefix
            ' equals its index.
            RetCode = WS.MTS_PutTransactionRequest(TerminalNum.Text, Password.Text, TransID.Text, CardNum.Text, _
                        Expiry.Text, Val(Sum.Text), Val(Points.Text), ZamanT, Teken, MoreDataDesc, SugMatbea, cmbCurrency.Text, _
                        J, txtApprovalCode.Text, Val(txtTashlum1.Text), Val(txtTashlumN.Text), Val(txtTaslumim.Text), _
                        TransRef.Text, cmbJprm.SelectedIndex, MislulMutav, MoreData, MsgDesc)
            TransID.Text = ""
            If (RetCode = 0) Then
                MsgBox("עיסקה הועברה לחיוב בשרת בהצלחה")
            Else
                WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, RetCode.ToString, ErrText)
                MsgBox("העברת עסקה לחיוב בשרת נכשלה" + vbCrLf + RetCode.ToString + vbCrLf + ErrText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Installment amount boxes are enabled only when the installment count is above 1. Otherwise
    ''' they are emptied so `Val` sends 0 for both, for example a count of "1" sends 0 and 0.
    ''' </summary>
    Private Sub txtTaslumim_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaslumim.TextChanged
        If Val(txtTaslumim.Text) > 1 Then
            txtTashlum1.Enabled = True
            txtTashlumN.Enabled = True
        Else
            txtTashlum1.Enabled = False
            txtTashlumN.Enabled = False
            txtTashlum1.Text = ""
            txtTashlumN.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Fetches the outcome of the transaction whose ID `Button2_Click` stored in `TransactionID`,
    ''' fills the answer, code and note boxes, and can save the notes to files and open them in
    ''' Notepad.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim RetCode As Integer = 0
        Dim ANS As String = ""
        Dim CNotePath As String = ""
        Dim MNotePath As String = ""
        Dim I As Integer = 0
        Dim ZamanT As String = ""
        Dim Teken As String = ""
        Dim TK As Object
        Dim BUF As String = ""
        Dim ErrText As String = ""
        ' Both note files sit beside the executable and are overwritten on every save.
        CNotePath = Application.StartupPath + "\" + "cnote.txt"
        MNotePath = Application.StartupPath + "\" + "mnote.txt"
        If (TransactionID.Text = "") Then
            MsgBox("קודם בצע עיסקה")
        Else
            ErrCode.Text = ""
            ErrDesc.Text = ""
            txtMNote.Text = ""
            txtANS.Text = ""
            RetCode = WS.MTS_GetTransactionResults(TerminalNum.Text, Password.Text, TransactionID.Text, ANS, ZamanT, Teken)
            txtANS.Text = ANS
            If (RetCode = 0) Then
                ' The first three characters of the answer are treated as the result code. An
                ' answer starting "000" yields code "000", which is then turned into text.
                ErrCode.Text = Mid(ANS, 1, 3)
                If (WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransactionID.Text, ErrCode.Text, ErrText) = 0) Then
                    ErrDesc.Text = ErrText
                Else
                    ErrDesc.Text = "שגיאת ממשק"
                End If
                txtMNote.Text = ""
                txtCNote.Text = ""

                ' The service separates note lines with LF while a TextBox needs CRLF, so each
                ' line is rebuilt. The loop stops before the last segment, so text after the final
                ' LF is not copied. For "a\nb\n", segments "a", "b" and "" give "a" and "b".
                TK = Split(ZamanT, vbLf)
                For I = 0 To UBound(TK) - 1
                    BUF = TK(I)
                    txtMNote.Text += BUF + vbCrLf
                Next
                TK = Split(Teken, vbLf)
                For I = 0 To UBound(TK) - 1
                    BUF = TK(I)
                    txtCNote.Text += BUF + vbCrLf
                Next

                ' Files are written only when the check box is ticked and a note is non-empty;
                ' `False` overwrites rather than appends, and `Encoding.Default` uses the system
                ' ANSI code page.
                If (CheckBox1.Checked) Then
                    If (txtMNote.Text.Length > 0) Then
                        Dim sw1 As StreamWriter = New StreamWriter(MNotePath, False, System.Text.Encoding.Default)
                        sw1.Write(txtMNote.Text)
                        sw1.Close()
                        Process.Start("notepad.exe", MNotePath)
                    End If
                    If (txtCNote.Text.Length > 0) Then
                        Dim sw1 As StreamWriter = New StreamWriter(CNotePath, False, System.Text.Encoding.Default)
                        sw1.Write(txtCNote.Text)
                        sw1.Close()
                        Process.Start("notepad.exe", CNotePath)
                    End If
                End If

            Else
                WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransactionID.Text, RetCode.ToString, BUF)
                MsgBox("Error " + RetCode.ToString + vbCrLf + BUF)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acknowledges the single transaction. On success `TransactionID` is cleared, so
    ''' `Button4_Click` refuses to fetch results again until another transaction is posted.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim ErrCode As Integer = 0
        ErrCode = WS.MTS_PutTransactionAcknowledge(TerminalNum.Text, Password.Text, TransactionID.Text)
        If (ErrCode = 0) Then
            TransactionID.Text = ""
            MsgBox("הודעת אישור נשלחה לשרת בהצלחה")
        Else
            MsgBox("הודעת אישור לא נשלחה לשרת")
        End If
    End Sub

    ''' <summary>
    ''' Same request as `Button3_Click`, but the ID goes to `txtTransID`, which the batch upload,
    ''' download and acknowledge calls use.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim TransactionID As String = ""
        If (WS.MTS_GetTransactionID(TELNERA_Test_TerminalNUM, TELNERA_Test_Password, TransactionID) = 0) Then
            txtTransID.Text = TransactionID
        Else
            txtTransID.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' `FilterIndex` is 1-based, so 2 preselects "All files" rather than .req.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim openFileDialog1 As New OpenFileDialog()

        openFileDialog1.InitialDirectory = "c:\"
        openFileDialog1.Filter = "req files (*.req)|*.req|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtREQfn.Text = openFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Uploads the whole selected request file as one string under the batch transaction ID and
    ''' reports the elapsed seconds.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim ErrCode As Integer = 0
        Dim REQ As String = ""
        Dim st1 As DateTime = Now
        If (txtREQfn.Text.Length = 0) Then
            MsgBox("בחר קובץ פעולות")
        Else
            If (Not File.Exists(txtREQfn.Text)) Then
                MsgBox("קובץ חיובים לא נמצא")
            Else
                REQ = ""
                Using SR As StreamReader = New StreamReader(txtREQfn.Text, System.Text.Encoding.Default)
                    REQ = SR.ReadToEnd()
                End Using
                ' Only the batch call gets three times the proxy timeout. The value is divided
                ' back afterwards, even when the call throws, because WS is shared by every handler.
                WS.Timeout = WS.Timeout * 3
                Try
                    ErrCode = WS.MTS_PutMultiTransactionRequest(txtTerminalNum.Text, txtPassword.Text, txtTransID.Text, REQ)
                Finally
                    WS.Timeout = WS.Timeout / 3
                End Try
                Dim st2 As DateTime = Now
                Dim stDif As TimeSpan = st2.Subtract(st1)
                Dim elapsedTime As Integer = CInt(stDif.TotalSeconds)
                If (ErrCode = 0) Then
                    ' The answer path replaces the last three characters of the request path.
                    ' "C:\x\batch.req" gives "C:\x\batch.TXT", so this assumes a three-letter
                    ' extension. A non-empty `txtANSfn` is what lets `Button12_Click` proceed.
                    txtANSfn.Text = Mid(txtREQfn.Text, 1, txtREQfn.Text.Length - 3) + "TXT"
                    MsgBox("קובץ חיובים הועבר בהצלחה" + vbCrLf + elapsedTime.ToString + " Secs")
                Else
                    txtANSfn.Text = ""
                    MsgBox("Error " + ErrCode.ToString + vbCrLf + elapsedTime.ToString + " Secs")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Downloads the batch answer for `txtTransID` and writes it to the path set by a successful
    ''' upload; it does nothing while that path is empty.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim ErrCode As Integer = 0
        Dim ANS As String = ""
        Dim MsgDesc As String = ""
        Dim st1 As DateTime = Now
        If (txtANSfn.Text.Length = 0) Then
        Else
            ' As in the upload, the timeout is tripled for this call only and divided back in
            ' Finally. Because it was multiplied by 3 first, the division is exact: 100000 becomes
            ' 300000 and then 100000 again.
            WS.Timeout = WS.Timeout * 3
            Try
                ErrCode = WS.MTS_GetMultiTransactionResults(txtTerminalNum.Text, txtPassword.Text, txtTransID.Text, ANS)
            Finally
                WS.Timeout = WS.Timeout / 3
            End Try
            Dim st2 As DateTime = Now
            Dim stDif As TimeSpan = st2.Subtract(st1)
            ' `CInt` rounds to the nearest whole second, with halves going to even, so 2.5 s shows
            ' as 2 and 3.5 s as 4.
            Dim elapsedTime As Integer = CInt(stDif.TotalSeconds)
            If (ErrCode = 0) Then
                MsgBox("קובץ תשובה התקבל בהצלחה" + vbCrLf + elapsedTime.ToString + " Secs")
                ' Every LF-separated segment, including the last, is written with `WriteLine`,
                ' which ends each with CRLF. An answer ending in LF therefore leaves an extra
                ' blank line at the end of the file.
                Dim TK() As String = Split(ANS, vbLf)
                Using SW As StreamWriter = New StreamWriter(txtANSfn.Text, False, System.Text.Encoding.Default)
                    For I As Integer = 0 To UBound(TK)
                        SW.WriteLine(TK(I))
                    Next
                End Using
                If (CheckBox2.Checked) Then
                    Process.Start("notepad.exe", txtANSfn.Text)
                End If
            Else
                If (WS.MTS_GetErrorDescription(txtTerminalNum.Text, txtPassword.Text, txtTransID.Text, ErrCode.ToString, MsgDesc) = 0) Then
                    MsgBox(MsgDesc)
                Else
                    MsgBox("Error " + ErrCode.ToString)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the batch answer file in Notepad only if the derived path exists on disk.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If (File.Exists(txtANSfn.Text)) Then
            Process.Start("notepad.exe", txtANSfn.Text)
        End If
    End Sub


    ''' <summary>
    ''' Loads the terminal number and password from the first two lines of a fixed INI path, copies
    ''' them into both credential sets, pings the service, and fills the combo boxes.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFileName As String = "C:\WS-Demo.INI"
        ' A missing INI file shows its path and then `End` stops the whole application, so no
        ' handler runs without credentials.
        If (Not File.Exists(strFileName)) Then
            MsgBox("קובץ פרמטרים לא נמצא" + vbCrLf + strFileName)
            End
        End If
        ' The `True` argument makes the reader detect the encoding from a byte-order mark. A file
        ' shorter than two lines leaves the missing value as Nothing.
        Using sr As New StreamReader(strFileName, True)
            TELNERA_Test_TerminalNUM = sr.ReadLine()
            TELNERA_Test_Password = sr.ReadLine()
            sr.Close()
        End Using
        txtTerminalNum.Text = TELNERA_Test_TerminalNUM
        txtPassword.Text = TELNERA_Test_Password
        TerminalNum.Text = TELNERA_Test_TerminalNUM
        Password.Text = TELNERA_Test_Password
        lblwsURL.Text = WS.Url
        ' The ping's return value is ignored, so an unreachable service does not stop loading.
        WS.MTS_Ping(TELNERA_Test_TerminalNUM, TELNERA_Test_Password)
        'Initialization Error Code
        ErrorCode.Text = "000"

        'Initialization Currency
        cmbCurrency.Items.Clear()
        ' The first item is selected, so a three-letter currency code is always sent unless the
        ' user changes it.
        cmbCurrency.Items.Add("ILS")
        cmbCurrency.Items.Add("USD")
        cmbCurrency.Items.Add("EUR")
        cmbCurrency.Items.Add("CAD")
        cmbCurrency.SelectedIndex = 0

        ' Item texts must match the Case labels in `Button2_Click` and `Button10_Click` character
        ' for character, because those handlers map by text, not index.
        cmbTashlumim.Items.Clear()
        cmbTashlumim.Items.Add("רגיל")
        cmbTashlumim.Items.Add("ישרא/אמקס-קרדיט/ויזה/דיינרס-עדיף/פלוס-30")
        cmbTashlumim.Items.Add("חיוב מיידי")
        cmbTashlumim.Items.Add("אשראי מועדון")
        cmbTashlumim.Items.Add("סופר קרדיט")
        cmbTashlumim.Items.Add("קרדיט/קרדיט תשלומים קבועים")
        cmbTashlumim.Items.Add("תשלומים")
        cmbTashlumim.Items.Add("עסקת מועדון בתשלומים")
        cmbTashlumim.SelectedIndex = 0

        ' Each item's numeric prefix is also its index, which is why the posting handlers can send
        ' `SelectedIndex` directly.
        cmbJprm.Items.Clear()
        cmbJprm.Items.Add("0-ברירת מחדל")
        cmbJprm.Items.Add("1-הוראה למסוף לא לצאת לשאילתא")
        cmbJprm.Items.Add("2-בדיקה בלבד של נתוני עסקה")
        cmbJprm.Items.Add("3-בדיקה בלבד של נתוני עסקה עם החזרת הסכום")
        cmbJprm.Items.Add("4-התקשרות אוטומטית ללא שאלה")
        cmbJprm.Items.Add("5-בקשה לאישור ללא עיסקה")
        cmbJprm.Items.Add("6-בקשה לאישור ביוזמת בית עסק")
        cmbJprm.Items.Add("7-עיסקת טעינה")
        cmbJprm.SelectedIndex = 0

        cmbSugMatbea.Items.Clear()
        cmbSugMatbea.Items.Add("מטבע מיוחד - ISO")
        cmbSugMatbea.Items.Add("שקל")
        cmbSugMatbea.Items.Add("דולר")
        cmbSugMatbea.Items.Add("עסקת תשלומים צמודים לדולר")
        cmbSugMatbea.Items.Add("עסקת תשלומים צמודים למדד")
        ' Index 1 selects the second item, which the posting handlers map to currency type 1.
        cmbSugMatbea.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Acknowledges the batch under `txtTransID` with the batch-section credentials; unlike
    ''' `Button7_Click`, it clears no field on success.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim ErrCode As Integer = 0
        ErrCode = WS.MTS_PutTransactionAcknowledge(txtTerminalNum.Text, txtPassword.Text, txtTransID.Text)
        If (ErrCode = 0) Then
            MsgBox("הועבר חיווי לשרת בהצלחה")
        Else
            MsgBox("חיווי לשרת נכשל")
        End If
    End Sub

    ''' <summary>
    ''' Runs a single transaction in one call that returns the answer directly, with the same combo
    ''' mapping and field clearing as `Button2_Click`. It does not check `TransID` first, so it can
    ''' be sent with an empty ID.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Dim RetCode As Integer = 0
        Dim J As Integer = 0
        Dim ZamanT As String = ""
        Dim Teken As String = ""
        Dim MoreData As String = ""
        Dim MoreDataDesc As String = ""
        Dim MislulMutav As String = ""
        Dim MsgDesc As String = ""
        Dim ErrText As String = ""

        Dim ANS As String = ""
        Dim TK As String = ""
        Dim BUF As String = ""

        Select Case (cmbTashlumim.Text)
            Case ("רגיל")
                J = 1
            Case ("ישרא/אמקס-קרדיט/ויזה/דיינרס-עדיף/פלוס-30")
                J = 2
            Case ("חיוב מיידי")
                J = 3
            Case ("אשראי מועדון")
                J = 4
            Case ("סופר קרדיט")
                J = 5
            Case ("קרדיט/קרדיט תשלומים קבועים")
                J = 6
            Case ("תשלומים")
                J = 8
            Case ("עסקת מועדון בתשלומים")
                J = 9
        End Select
        Dim SugMatbea As Integer = 0
        Select Case (cmbSugMatbea.Text)
            Case ("מטבע מיוחד - ISO")
                SugMatbea = 0
            Case ("שקל")
                SugMatbea = 1
            Case ("דולר")
                SugMatbea = 2
            Case ("עסקת תשלומים צמודים לדולר")
                SugMatbea = 4
            Case ("עסקת תשלומים צמודים למדד")
                SugMatbea = 8
        End Select


        TransactionID.Text = TransID.Text
        ErrCode.Text = ""
        ErrDesc.Text = ""
        txtMNote.Text = ""
        txtCNote.Text = ""
        txtANS.Text = ""
        ' Takes the same arguments as the two-step post plus three extra strings. On success,
        ' `ANS` is shown as the message body.
        RetCode = WS.MTS_CC_Transaction(TerminalNum.Text, Password.Text, TransID.Text, CardNum.Text, _
                    Expiry.Text, Val(Sum.Text), Val(Points.Text), ZamanT, Teken, MoreDataDesc, SugMatbea, cmbCurrency.Text, _
                    J, txtApprovalCode.Text, Val(txtTashlum1.Text), Val(txtTashlumN.Text), Val(txtTaslumim.Text), _
                    TransRef.Text, cmbJprm.SelectedIndex, MislulMutav, MoreData, MsgDesc, ANS, TK, BUF)
        ' The ID is cleared here too, so the next transaction needs a fresh ID.
        TransID.Text = ""
        If (RetCode = 0) Then
            MsgBox(ANS, , "עיסקה בוצעה בהצלחה")
        Else
            WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, RetCode.ToString, ErrText)
            MsgBox("העברת עסקה לחיוב בשרת נכשלה" + vbCrLf + RetCode.ToString + vbCrLf + ErrText)
        End If
    End Sub
    ''' <summary>
    ''' Sends a transmit request for the current `TransID`. On failure, `Msg` is filled with the
    ''' service's description of the code, so one message box covers both outcomes.
    ''' </summary>
    Private Sub btnTransmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransmit.Click
        Dim ErrCode As Integer = 0
        Dim Msg As String = ""
        If (TransID.Text = "") Then
            MsgBox("קודם יצר קוד עסקה")
        Else
            ErrCode = WS.MTS_Transmit(TerminalNum.Text, Password.Text, TransID.Text)
            If (ErrCode = 0) Then
                Msg="השידור הועבר לשרת בהצלחה"
            Else
                ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, Msg)
            End If
            MsgBox(Msg)
        End If
    End Sub

    ''' <summary>
    ''' Requests a token for the PAN typed in `txtPAN4Token`; focus returns to that box when it is
    ''' empty.
    ''' </summary>
    Private Sub btnGetToken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetToken.Click
        If (txtPAN4Token.Text.Length = 0) Then
            txtPAN4Token.Focus()
            Exit Sub
        End If
        ' With the check box ticked, the request goes out with an empty token field instead of
        ' whatever token was typed.
        If (chkSysTokens.Checked) Then txtToken.Text = ""
        Dim MsgDesc As String = ""
        Dim ErrCode As Integer = 0
        ' VB passes a property given to a ByRef parameter by copying it back, so if the proxy
        ' declares the token ByRef, the returned token appears in `txtToken`.
        ErrCode = WS.MTS_TokenHandler(TerminalNum.Text, Password.Text, wsdev.TokenCommand.GetToken, txtToken.Text, txtPAN4Token.Text,txtNewPAN.Text)
        If (ErrCode = 0) Then
            Exit Sub
        End If
        ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, MsgDesc)
        MsgBox(MsgDesc)
    End Sub

    ''' <summary>
    ''' Deletes the token in `txtToken`. On success, all three token fields are cleared so no
    ''' deleted token stays on screen.
    ''' </summary>
    Private Sub btnDeleteToken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteToken.Click
        Dim MsgDesc As String = ""
        Dim ErrCode As Integer = 0
        If (txtToken.Text = "") Then
            Exit Sub
        End If
        ErrCode = WS.MTS_TokenHandler(TerminalNum.Text, Password.Text, wsdev.TokenCommand.DeleteToken, txtToken.Text, "","")
        If (ErrCode = 0) Then
            txtToken.Text = "" 
            txtPAN4Token.Text = ""
            txtNewPAN.Text = ""
            Exit Sub
        End If
        ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, MsgDesc)
        MsgBox(MsgDesc)
    End Sub

    ''' <summary>
    ''' Swaps the PAN behind the current token. Both PAN boxes must be filled, and on success the
    ''' new PAN becomes the current one and the new-PAN box is emptied.
    ''' </summary>
    Private Sub btnReplacePAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplacePAN.Click
        If ((txtPAN4Token.Text = "") Or (txtNewPAN.Text = "")) Then
            Exit Sub
        End If
        Dim MsgDesc As String = ""
        Dim ErrCode As Integer = 0
        ErrCode = WS.MTS_TokenHandler(TerminalNum.Text, Password.Text, wsdev.TokenCommand.ReplacePAN, txtToken.Text, txtPAN4Token.Text, txtNewPAN.Text)
        If (ErrCode = 0) Then
            txtPAN4Token.Text = txtNewPAN.Text
            txtNewPAN.Text = ""
            Exit Sub
        End If
        ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, MsgDesc)
        MsgBox(MsgDesc)
    End Sub

    ''' <summary>
    ''' `MsgDesc` is sent as the token argument and then shown on success, so the query result is
    ''' expected in that variable. On failure, the same variable is reused for the error text.
    ''' </summary>
    Private Sub btnQueryTokens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQueryTokens.Click
        Dim MsgDesc As String = ""
        Dim ErrCode As Integer = 0
        ErrCode = WS.MTS_TokenHandler(TerminalNum.Text, Password.Text, wsdev.TokenCommand.QueryTokens, MsgDesc, txtPAN4Token.Text, txtNewPAN.Text)
        If (ErrCode = 0) Then
            MsgBox(MsgDesc)
            Exit Sub
        End If
        ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, MsgDesc)
        MsgBox(MsgDesc)
    End Sub

    ''' <summary>
    ''' Sends a delete-all command with empty token and PAN arguments, then clears the token fields
    ''' on success.
    ''' </summary>
    Private Sub btnDelALLtokens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelALLtokens.Click
        Dim MsgDesc As String = ""
        Dim ErrCode As Integer = 0
        ErrCode = WS.MTS_TokenHandler(TerminalNum.Text, Password.Text, wsdev.TokenCommand.DeleteAll, "", "","")
        If (ErrCode = 0) Then
            txtToken.Text = ""
            txtPAN4Token.Text = ""
            txtNewPAN.Text = ""
            Exit Sub
        End If
        ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, MsgDesc)
        MsgBox(MsgDesc)
    End Sub

    ''' <summary>
    ''' Same pattern as delete-all but with the VACUUM command; on success the token fields are
    ''' cleared as well.
    ''' </summary>
    Private Sub btnVACUUM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVACUUM.Click
        Dim MsgDesc As String = ""
        Dim ErrCode As Integer = 0
        ErrCode = WS.MTS_TokenHandler(TerminalNum.Text, Password.Text, wsdev.TokenCommand.VACUUM, "", "", "")
        If (ErrCode = 0) Then
            txtToken.Text = ""
            txtPAN4Token.Text = ""
            txtNewPAN.Text = ""
            Exit Sub
        End If
        ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, MsgDesc)
        MsgBox(MsgDesc)
    End Sub

    ''' <summary>
    ''' Asks the service for the terminal's model and OS version and shows them on two lines; both
    ''' credential boxes must be filled first.
    ''' </summary>
    Private Sub btnTerminalINFO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTerminalINFO.Click
        If ((TerminalNum.Text = "") Or (Password.Text = "")) Then
            MsgBox("נא מלא מספר מסוף וסיסמא")
            Exit Sub
        End If
        Dim ErrCode As Integer = 0
        Dim Model As String = ""
        Dim OSver As String = ""
        Dim MsgDesc As String = ""
        ErrCode = WS.MTS_GetTerminalInfo(TerminalNum.Text, Password.Text, Model, OSver)
        If (ErrCode = 0) Then
            MsgBox(Model + vbCrLf + OSver)
            Exit Sub
        End If
        ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, MsgDesc)
        MsgBox(MsgDesc)
    End Sub

    ''' <summary>
    ''' Deletes a token by sending both the token and the PAN; `txtToken` must be non-empty, and
    ''' success clears all three token fields.
    ''' </summary>
    Private Sub btnDelTokenbyCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelTokenbyCC.Click
        Dim MsgDesc As String = ""
        Dim ErrCode As Integer = 0
        If (txtToken.Text = "") Then
            Exit Sub
        End If
        ErrCode = WS.MTS_TokenHandler(TerminalNum.Text, Password.Text, wsdev.TokenCommand.DeleteTokenbyCC, txtToken.Text, txtPAN4Token.Text, "")
        If (ErrCode = 0) Then
            txtToken.Text = ""
            txtPAN4Token.Text = ""
            txtNewPAN.Text = ""
            Exit Sub
        End If
        ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, MsgDesc)
        MsgBox(MsgDesc)
    End Sub

    ''' <summary>
    ''' Looks up the token for a PAN. `txtToken` is emptied first, so any token shown afterward
    ''' comes from this call. Unlike the other token handlers, only failure leads to a message.
    ''' </summary>
    Private Sub btnGetTokenByPAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetTokenByPAN.Click
        Dim MsgDesc As String = ""
        Dim ErrCode As Integer = 0
        If (txtPAN4Token.Text = "") Then
            Exit Sub
        End If
        txtToken.Text = ""
        ErrCode = WS.MTS_TokenHandler(TerminalNum.Text, Password.Text, wsdev.TokenCommand.GetTokenbyPAN, txtToken.Text, txtPAN4Token.Text, "")
        If (ErrCode <> 0) Then
            ErrCode = WS.MTS_GetErrorDescription(TerminalNum.Text, Password.Text, TransID.Text, ErrCode.ToString, MsgDesc)
            MsgBox(MsgDesc)
        End If
    End Sub
End Class
