<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ErrorCode = New System.Windows.Forms.TextBox()
        Me.ErrorDesc = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Points = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TransRef = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbSugMatbea = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbJprm = New System.Windows.Forms.ComboBox()
        Me.txtApprovalCode = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbTashlumim = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbCurrency = New System.Windows.Forms.ComboBox()
        Me.txtTashlumN = New System.Windows.Forms.TextBox()
        Me.txtTashlum1 = New System.Windows.Forms.TextBox()
        Me.txtTaslumim = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Sum = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TerminalNum = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TransID = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Password = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Expiry = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CardNum = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.txtCNote = New System.Windows.Forms.TextBox()
        Me.txtANS = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtMNote = New System.Windows.Forms.TextBox()
        Me.TransactionID = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ErrCode = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ErrDesc = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTerminalNum = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTransID = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtANSfn = New System.Windows.Forms.TextBox()
        Me.txtREQfn = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnGetTokenByPAN = New System.Windows.Forms.Button()
        Me.btnDelTokenbyCC = New System.Windows.Forms.Button()
        Me.btnTerminalINFO = New System.Windows.Forms.Button()
        Me.chkSysTokens = New System.Windows.Forms.CheckBox()
        Me.btnVACUUM = New System.Windows.Forms.Button()
        Me.btnDelALLtokens = New System.Windows.Forms.Button()
        Me.btnQueryTokens = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtNewPAN = New System.Windows.Forms.TextBox()
        Me.btnReplacePAN = New System.Windows.Forms.Button()
        Me.btnDeleteToken = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnGetToken = New System.Windows.Forms.Button()
        Me.txtToken = New System.Windows.Forms.TextBox()
        Me.txtPAN4Token = New System.Windows.Forms.TextBox()
        Me.btnTransmit = New System.Windows.Forms.Button()
        Me.lblwsURL = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(12, 38)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(514, 560)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ErrorCode)
        Me.TabPage1.Controls.Add(Me.ErrorDesc)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabPage1.Size = New System.Drawing.Size(506, 534)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "פיענוח קוד שגיאה"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ErrorCode
        '
        Me.ErrorCode.Location = New System.Drawing.Point(382, 44)
        Me.ErrorCode.Name = "ErrorCode"
        Me.ErrorCode.Size = New System.Drawing.Size(112, 20)
        Me.ErrorCode.TabIndex = 5
        Me.ErrorCode.Text = "000"
        '
        'ErrorDesc
        '
        Me.ErrorDesc.Location = New System.Drawing.Point(31, 67)
        Me.ErrorDesc.Name = "ErrorDesc"
        Me.ErrorDesc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ErrorDesc.Size = New System.Drawing.Size(463, 14)
        Me.ErrorDesc.TabIndex = 4
        Me.ErrorDesc.Text = "כאן יופיע תיאור השגיאה"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 507)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 21)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "בצע"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button10)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Points)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.TransRef)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.cmbSugMatbea)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.cmbJprm)
        Me.TabPage2.Controls.Add(Me.txtApprovalCode)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.cmbTashlumim)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.cmbCurrency)
        Me.TabPage2.Controls.Add(Me.txtTashlumN)
        Me.TabPage2.Controls.Add(Me.txtTashlum1)
        Me.TabPage2.Controls.Add(Me.txtTaslumim)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Sum)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.TerminalNum)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.TransID)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Password)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Expiry)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.CardNum)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabPage2.Size = New System.Drawing.Size(506, 534)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ביצוע עסקה רגילה"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(286, 507)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(210, 21)
        Me.Button10.TabIndex = 55
        Me.Button10.Text = "פעולה במהלך אחד"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(33, 72)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(48, 22)
        Me.Button3.TabIndex = 54
        Me.Button3.Text = "קוד"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Points
        '
        Me.Points.Location = New System.Drawing.Point(33, 202)
        Me.Points.Name = "Points"
        Me.Points.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Points.Size = New System.Drawing.Size(324, 20)
        Me.Points.TabIndex = 51
        Me.Points.Text = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(431, 205)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 13)
        Me.Label30.TabIndex = 50
        Me.Label30.Text = "נקודות"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 507)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 21)
        Me.Button2.TabIndex = 49
        Me.Button2.Text = "בצע"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TransRef
        '
        Me.TransRef.Location = New System.Drawing.Point(33, 441)
        Me.TransRef.MaxLength = 19
        Me.TransRef.Name = "TransRef"
        Me.TransRef.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TransRef.Size = New System.Drawing.Size(324, 20)
        Me.TransRef.TabIndex = 48
        Me.TransRef.Text = "אסמכתא פרטית לדוגמא"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(388, 444)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(86, 13)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "אסמכתא פרטית"
        '
        'cmbSugMatbea
        '
        Me.cmbSugMatbea.FormattingEnabled = True
        Me.cmbSugMatbea.Location = New System.Drawing.Point(33, 228)
        Me.cmbSugMatbea.MaxLength = 7
        Me.cmbSugMatbea.Name = "cmbSugMatbea"
        Me.cmbSugMatbea.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbSugMatbea.Size = New System.Drawing.Size(324, 21)
        Me.cmbSugMatbea.TabIndex = 45
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(377, 228)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(97, 13)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "סוג מטבע/אשראי"
        '
        'cmbJprm
        '
        Me.cmbJprm.FormattingEnabled = True
        Me.cmbJprm.Location = New System.Drawing.Point(33, 388)
        Me.cmbJprm.MaxLength = 7
        Me.cmbJprm.Name = "cmbJprm"
        Me.cmbJprm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbJprm.Size = New System.Drawing.Size(324, 21)
        Me.cmbJprm.TabIndex = 44
        '
        'txtApprovalCode
        '
        Me.txtApprovalCode.Location = New System.Drawing.Point(33, 415)
        Me.txtApprovalCode.MaxLength = 7
        Me.txtApprovalCode.Name = "txtApprovalCode"
        Me.txtApprovalCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtApprovalCode.Size = New System.Drawing.Size(324, 20)
        Me.txtApprovalCode.TabIndex = 43
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(412, 415)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 13)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "קוד אישור"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(390, 388)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(84, 13)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "אופן הפעלה (J)"
        '
        'cmbTashlumim
        '
        Me.cmbTashlumim.FormattingEnabled = True
        Me.cmbTashlumim.Location = New System.Drawing.Point(33, 283)
        Me.cmbTashlumim.MaxLength = 7
        Me.cmbTashlumim.Name = "cmbTashlumim"
        Me.cmbTashlumim.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbTashlumim.Size = New System.Drawing.Size(324, 21)
        Me.cmbTashlumim.TabIndex = 40
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(410, 283)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "סוג אשראי"
        '
        'cmbCurrency
        '
        Me.cmbCurrency.FormattingEnabled = True
        Me.cmbCurrency.Location = New System.Drawing.Point(33, 255)
        Me.cmbCurrency.MaxLength = 7
        Me.cmbCurrency.Name = "cmbCurrency"
        Me.cmbCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCurrency.Size = New System.Drawing.Size(324, 21)
        Me.cmbCurrency.TabIndex = 30
        '
        'txtTashlumN
        '
        Me.txtTashlumN.Enabled = False
        Me.txtTashlumN.Location = New System.Drawing.Point(33, 362)
        Me.txtTashlumN.MaxLength = 8
        Me.txtTashlumN.Name = "txtTashlumN"
        Me.txtTashlumN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTashlumN.Size = New System.Drawing.Size(324, 20)
        Me.txtTashlumN.TabIndex = 37
        '
        'txtTashlum1
        '
        Me.txtTashlum1.Enabled = False
        Me.txtTashlum1.Location = New System.Drawing.Point(33, 336)
        Me.txtTashlum1.MaxLength = 8
        Me.txtTashlum1.Name = "txtTashlum1"
        Me.txtTashlum1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTashlum1.Size = New System.Drawing.Size(324, 20)
        Me.txtTashlum1.TabIndex = 36
        '
        'txtTaslumim
        '
        Me.txtTaslumim.Location = New System.Drawing.Point(33, 310)
        Me.txtTaslumim.MaxLength = 2
        Me.txtTaslumim.Name = "txtTaslumim"
        Me.txtTaslumim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaslumim.Size = New System.Drawing.Size(324, 20)
        Me.txtTaslumim.TabIndex = 32
        Me.txtTaslumim.Text = "1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(369, 362)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "ואחר כך כל תשלום"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(396, 336)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "תשלום ראשון"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(418, 255)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "מטבע ISO"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(390, 310)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "מספר תשלומים"
        '
        'Sum
        '
        Me.Sum.Location = New System.Drawing.Point(33, 176)
        Me.Sum.Name = "Sum"
        Me.Sum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Sum.Size = New System.Drawing.Size(324, 20)
        Me.Sum.TabIndex = 12
        Me.Sum.Text = "12.34"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(441, 179)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "סכום"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(469, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "_____________________________________________________________________________"
        '
        'TerminalNum
        '
        Me.TerminalNum.Location = New System.Drawing.Point(33, 20)
        Me.TerminalNum.MaxLength = 7
        Me.TerminalNum.Name = "TerminalNum"
        Me.TerminalNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TerminalNum.Size = New System.Drawing.Size(324, 20)
        Me.TerminalNum.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(411, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "מספר מסוף"
        '
        'TransID
        '
        Me.TransID.Location = New System.Drawing.Point(88, 72)
        Me.TransID.Name = "TransID"
        Me.TransID.ReadOnly = True
        Me.TransID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TransID.Size = New System.Drawing.Size(269, 20)
        Me.TransID.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(405, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "מזהה עיסקה"
        '
        'Password
        '
        Me.Password.Location = New System.Drawing.Point(33, 46)
        Me.Password.Name = "Password"
        Me.Password.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Password.Size = New System.Drawing.Size(324, 20)
        Me.Password.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(433, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "סיסמא"
        '
        'Expiry
        '
        Me.Expiry.Location = New System.Drawing.Point(33, 150)
        Me.Expiry.Name = "Expiry"
        Me.Expiry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Expiry.Size = New System.Drawing.Size(324, 20)
        Me.Expiry.TabIndex = 3
        Me.Expiry.Text = "1212"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(441, 153)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "תוקף"
        '
        'CardNum
        '
        Me.CardNum.Location = New System.Drawing.Point(33, 124)
        Me.CardNum.Name = "CardNum"
        Me.CardNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CardNum.Size = New System.Drawing.Size(324, 20)
        Me.CardNum.TabIndex = 1
        Me.CardNum.Text = "4580000000000000"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(405, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "מספר כרטיס"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button7)
        Me.TabPage3.Controls.Add(Me.txtCNote)
        Me.TabPage3.Controls.Add(Me.txtANS)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.CheckBox1)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.txtMNote)
        Me.TabPage3.Controls.Add(Me.TransactionID)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.ErrCode)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.ErrDesc)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(506, 534)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "תוצאת עסקה"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(90, 507)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(124, 21)
        Me.Button7.TabIndex = 66
        Me.Button7.Text = "שלח חיווי לשרת"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'txtCNote
        '
        Me.txtCNote.Location = New System.Drawing.Point(215, 193)
        Me.txtCNote.Multiline = True
        Me.txtCNote.Name = "txtCNote"
        Me.txtCNote.ReadOnly = True
        Me.txtCNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCNote.Size = New System.Drawing.Size(203, 248)
        Me.txtCNote.TabIndex = 65
        Me.txtCNote.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtANS
        '
        Me.txtANS.Location = New System.Drawing.Point(5, 106)
        Me.txtANS.Multiline = True
        Me.txtANS.Name = "txtANS"
        Me.txtANS.ReadOnly = True
        Me.txtANS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtANS.Size = New System.Drawing.Size(413, 71)
        Me.txtANS.TabIndex = 62
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(422, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "תוצאת עסקה"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(379, 507)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox1.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox1.TabIndex = 60
        Me.CheckBox1.Text = "יצר קבצי שוברים"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(429, 193)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 58
        Me.Label16.Text = "שובר עסקה"
        '
        'txtMNote
        '
        Me.txtMNote.Location = New System.Drawing.Point(6, 193)
        Me.txtMNote.Multiline = True
        Me.txtMNote.Name = "txtMNote"
        Me.txtMNote.ReadOnly = True
        Me.txtMNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMNote.Size = New System.Drawing.Size(203, 248)
        Me.txtMNote.TabIndex = 57
        Me.txtMNote.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TransactionID
        '
        Me.TransactionID.Location = New System.Drawing.Point(5, 14)
        Me.TransactionID.Name = "TransactionID"
        Me.TransactionID.ReadOnly = True
        Me.TransactionID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TransactionID.Size = New System.Drawing.Size(413, 20)
        Me.TransactionID.TabIndex = 56
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(425, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 13)
        Me.Label15.TabIndex = 55
        Me.Label15.Text = "מזהה עיסקה"
        '
        'ErrCode
        '
        Me.ErrCode.Location = New System.Drawing.Point(5, 40)
        Me.ErrCode.Name = "ErrCode"
        Me.ErrCode.ReadOnly = True
        Me.ErrCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ErrCode.Size = New System.Drawing.Size(413, 20)
        Me.ErrCode.TabIndex = 54
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(430, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 13)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "קוד שגיאה"
        '
        'ErrDesc
        '
        Me.ErrDesc.Location = New System.Drawing.Point(5, 69)
        Me.ErrDesc.Name = "ErrDesc"
        Me.ErrDesc.ReadOnly = True
        Me.ErrDesc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ErrDesc.Size = New System.Drawing.Size(413, 20)
        Me.ErrDesc.TabIndex = 52
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(418, 69)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 13)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "תיאור שגיאה"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(6, 507)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(78, 21)
        Me.Button4.TabIndex = 50
        Me.Button4.Text = "בצע"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button6)
        Me.TabPage4.Controls.Add(Me.Button5)
        Me.TabPage4.Controls.Add(Me.CheckBox2)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.Button12)
        Me.TabPage4.Controls.Add(Me.Button11)
        Me.TabPage4.Controls.Add(Me.Button9)
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.txtTerminalNum)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.txtTransID)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.txtPassword)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.txtANSfn)
        Me.TabPage4.Controls.Add(Me.txtREQfn)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(506, 534)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "העברת קובץ הוראת קבע"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(338, 473)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(140, 40)
        Me.Button6.TabIndex = 75
        Me.Button6.Text = "שגר חיווי לשרת"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(354, 153)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(31, 22)
        Me.Button5.TabIndex = 74
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(23, 155)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox2.Size = New System.Drawing.Size(47, 17)
        Me.CheckBox2.TabIndex = 73
        Me.CheckBox2.Text = "פתח"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(403, 154)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 13)
        Me.Label26.TabIndex = 71
        Me.Label26.Text = "קובץ תשובה"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(179, 473)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(140, 40)
        Me.Button12.TabIndex = 70
        Me.Button12.Text = "בדוק האם יש תשובה"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(22, 473)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(140, 40)
        Me.Button11.TabIndex = 69
        Me.Button11.Text = "שגר קובץ חיובים לשרת"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(24, 127)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(48, 22)
        Me.Button9.TabIndex = 67
        Me.Button9.Text = "..."
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(24, 76)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(48, 22)
        Me.Button8.TabIndex = 66
        Me.Button8.Text = "קוד"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 99)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(469, 13)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "_____________________________________________________________________________"
        '
        'txtTerminalNum
        '
        Me.txtTerminalNum.Location = New System.Drawing.Point(24, 24)
        Me.txtTerminalNum.Name = "txtTerminalNum"
        Me.txtTerminalNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTerminalNum.Size = New System.Drawing.Size(324, 20)
        Me.txtTerminalNum.TabIndex = 64
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(412, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 13)
        Me.Label18.TabIndex = 63
        Me.Label18.Text = "מספר מסוף"
        '
        'txtTransID
        '
        Me.txtTransID.Location = New System.Drawing.Point(79, 76)
        Me.txtTransID.Name = "txtTransID"
        Me.txtTransID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTransID.Size = New System.Drawing.Size(269, 20)
        Me.txtTransID.TabIndex = 62
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(406, 76)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(69, 13)
        Me.Label24.TabIndex = 61
        Me.Label24.Text = "מזהה עיסקה"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(24, 50)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(324, 20)
        Me.txtPassword.TabIndex = 60
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(434, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 59
        Me.Label25.Text = "סיסמא"
        '
        'txtANSfn
        '
        Me.txtANSfn.Location = New System.Drawing.Point(79, 154)
        Me.txtANSfn.Name = "txtANSfn"
        Me.txtANSfn.ReadOnly = True
        Me.txtANSfn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtANSfn.Size = New System.Drawing.Size(269, 20)
        Me.txtANSfn.TabIndex = 58
        '
        'txtREQfn
        '
        Me.txtREQfn.Location = New System.Drawing.Point(79, 128)
        Me.txtREQfn.Name = "txtREQfn"
        Me.txtREQfn.ReadOnly = True
        Me.txtREQfn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtREQfn.Size = New System.Drawing.Size(269, 20)
        Me.txtREQfn.TabIndex = 56
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(402, 131)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(73, 13)
        Me.Label27.TabIndex = 55
        Me.Label27.Text = "קובץ חיובים"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btnGetTokenByPAN)
        Me.TabPage5.Controls.Add(Me.btnDelTokenbyCC)
        Me.TabPage5.Controls.Add(Me.btnTerminalINFO)
        Me.TabPage5.Controls.Add(Me.chkSysTokens)
        Me.TabPage5.Controls.Add(Me.btnVACUUM)
        Me.TabPage5.Controls.Add(Me.btnDelALLtokens)
        Me.TabPage5.Controls.Add(Me.btnQueryTokens)
        Me.TabPage5.Controls.Add(Me.Label31)
        Me.TabPage5.Controls.Add(Me.txtNewPAN)
        Me.TabPage5.Controls.Add(Me.btnReplacePAN)
        Me.TabPage5.Controls.Add(Me.btnDeleteToken)
        Me.TabPage5.Controls.Add(Me.Label29)
        Me.TabPage5.Controls.Add(Me.Label28)
        Me.TabPage5.Controls.Add(Me.btnGetToken)
        Me.TabPage5.Controls.Add(Me.txtToken)
        Me.TabPage5.Controls.Add(Me.txtPAN4Token)
        Me.TabPage5.Controls.Add(Me.btnTransmit)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(506, 534)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "שונים"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnGetTokenByPAN
        '
        Me.btnGetTokenByPAN.Location = New System.Drawing.Point(189, 388)
        Me.btnGetTokenByPAN.Name = "btnGetTokenByPAN"
        Me.btnGetTokenByPAN.Size = New System.Drawing.Size(140, 40)
        Me.btnGetTokenByPAN.TabIndex = 93
        Me.btnGetTokenByPAN.Text = "אסימון לפי מספר כרטיס"
        Me.btnGetTokenByPAN.UseVisualStyleBackColor = True
        '
        'btnDelTokenbyCC
        '
        Me.btnDelTokenbyCC.Location = New System.Drawing.Point(189, 296)
        Me.btnDelTokenbyCC.Name = "btnDelTokenbyCC"
        Me.btnDelTokenbyCC.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDelTokenbyCC.Size = New System.Drawing.Size(140, 40)
        Me.btnDelTokenbyCC.TabIndex = 92
        Me.btnDelTokenbyCC.Text = "מחק אסימון (כרטיס)"
        Me.btnDelTokenbyCC.UseVisualStyleBackColor = True
        '
        'btnTerminalINFO
        '
        Me.btnTerminalINFO.Location = New System.Drawing.Point(175, 32)
        Me.btnTerminalINFO.Name = "btnTerminalINFO"
        Me.btnTerminalINFO.Size = New System.Drawing.Size(140, 40)
        Me.btnTerminalINFO.TabIndex = 91
        Me.btnTerminalINFO.Text = "נתוני מסוף"
        Me.btnTerminalINFO.UseVisualStyleBackColor = True
        '
        'chkSysTokens
        '
        Me.chkSysTokens.AutoSize = True
        Me.chkSysTokens.Checked = True
        Me.chkSysTokens.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSysTokens.Location = New System.Drawing.Point(27, 162)
        Me.chkSysTokens.Name = "chkSysTokens"
        Me.chkSysTokens.Size = New System.Drawing.Size(168, 17)
        Me.chkSysTokens.TabIndex = 90
        Me.chkSysTokens.Text = "use system generated Tokens"
        Me.chkSysTokens.UseVisualStyleBackColor = True
        '
        'btnVACUUM
        '
        Me.btnVACUUM.Location = New System.Drawing.Point(335, 480)
        Me.btnVACUUM.Name = "btnVACUUM"
        Me.btnVACUUM.Size = New System.Drawing.Size(140, 40)
        Me.btnVACUUM.TabIndex = 89
        Me.btnVACUUM.Text = "כווץ טבלת אסימונים"
        Me.btnVACUUM.UseVisualStyleBackColor = True
        '
        'btnDelALLtokens
        '
        Me.btnDelALLtokens.Location = New System.Drawing.Point(335, 434)
        Me.btnDelALLtokens.Name = "btnDelALLtokens"
        Me.btnDelALLtokens.Size = New System.Drawing.Size(140, 40)
        Me.btnDelALLtokens.TabIndex = 88
        Me.btnDelALLtokens.Text = "מחק את כל האסימונים"
        Me.btnDelALLtokens.UseVisualStyleBackColor = True
        '
        'btnQueryTokens
        '
        Me.btnQueryTokens.Location = New System.Drawing.Point(335, 388)
        Me.btnQueryTokens.Name = "btnQueryTokens"
        Me.btnQueryTokens.Size = New System.Drawing.Size(140, 40)
        Me.btnQueryTokens.TabIndex = 86
        Me.btnQueryTokens.Text = "תישאול אסימונים"
        Me.btnQueryTokens.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(372, 185)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(103, 13)
        Me.Label31.TabIndex = 85
        Me.Label31.Text = "מספר כרטיס חלופי"
        '
        'txtNewPAN
        '
        Me.txtNewPAN.Location = New System.Drawing.Point(279, 201)
        Me.txtNewPAN.Name = "txtNewPAN"
        Me.txtNewPAN.Size = New System.Drawing.Size(196, 20)
        Me.txtNewPAN.TabIndex = 84
        '
        'btnReplacePAN
        '
        Me.btnReplacePAN.Location = New System.Drawing.Point(335, 342)
        Me.btnReplacePAN.Name = "btnReplacePAN"
        Me.btnReplacePAN.Size = New System.Drawing.Size(140, 40)
        Me.btnReplacePAN.TabIndex = 83
        Me.btnReplacePAN.Text = "החלף מספר כרטיס"
        Me.btnReplacePAN.UseVisualStyleBackColor = True
        '
        'btnDeleteToken
        '
        Me.btnDeleteToken.Location = New System.Drawing.Point(335, 296)
        Me.btnDeleteToken.Name = "btnDeleteToken"
        Me.btnDeleteToken.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDeleteToken.Size = New System.Drawing.Size(140, 40)
        Me.btnDeleteToken.TabIndex = 82
        Me.btnDeleteToken.Text = "מחק אסימון (אסימון)"
        Me.btnDeleteToken.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(24, 120)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 13)
        Me.Label29.TabIndex = 81
        Me.Label29.Text = "Token"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(406, 120)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(69, 13)
        Me.Label28.TabIndex = 80
        Me.Label28.Text = "מספר כרטיס"
        '
        'btnGetToken
        '
        Me.btnGetToken.Location = New System.Drawing.Point(335, 250)
        Me.btnGetToken.Name = "btnGetToken"
        Me.btnGetToken.Size = New System.Drawing.Size(140, 40)
        Me.btnGetToken.TabIndex = 79
        Me.btnGetToken.Text = "יצר אסימון"
        Me.btnGetToken.UseVisualStyleBackColor = True
        '
        'txtToken
        '
        Me.txtToken.Location = New System.Drawing.Point(27, 136)
        Me.txtToken.Name = "txtToken"
        Me.txtToken.Size = New System.Drawing.Size(246, 20)
        Me.txtToken.TabIndex = 78
        '
        'txtPAN4Token
        '
        Me.txtPAN4Token.Location = New System.Drawing.Point(279, 136)
        Me.txtPAN4Token.Name = "txtPAN4Token"
        Me.txtPAN4Token.Size = New System.Drawing.Size(196, 20)
        Me.txtPAN4Token.TabIndex = 77
        '
        'btnTransmit
        '
        Me.btnTransmit.Location = New System.Drawing.Point(335, 32)
        Me.btnTransmit.Name = "btnTransmit"
        Me.btnTransmit.Size = New System.Drawing.Size(140, 40)
        Me.btnTransmit.TabIndex = 76
        Me.btnTransmit.Text = "שידור יזום"
        Me.btnTransmit.UseVisualStyleBackColor = True
        '
        'lblwsURL
        '
        Me.lblwsURL.AutoSize = True
        Me.lblwsURL.Location = New System.Drawing.Point(12, 14)
        Me.lblwsURL.Name = "lblwsURL"
        Me.lblwsURL.Size = New System.Drawing.Size(60, 13)
        Me.lblwsURL.TabIndex = 7
        Me.lblwsURL.Text = "lblWS.URL"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 611)
        Me.Controls.Add(Me.lblwsURL)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MTS WebService Demo Program"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ErrorCode As System.Windows.Forms.TextBox
    Friend WithEvents ErrorDesc As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Points As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TransRef As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbSugMatbea As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbJprm As System.Windows.Forms.ComboBox
    Friend WithEvents txtApprovalCode As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbTashlumim As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtTashlumN As System.Windows.Forms.TextBox
    Friend WithEvents txtTashlum1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTaslumim As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Sum As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TerminalNum As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TransID As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Expiry As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CardNum As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtTerminalNum As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtTransID As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtANSfn As System.Windows.Forms.TextBox
    Friend WithEvents txtREQfn As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents txtCNote As System.Windows.Forms.TextBox
    Friend WithEvents txtANS As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMNote As System.Windows.Forms.TextBox
    Friend WithEvents TransactionID As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ErrCode As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ErrDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents btnTransmit As System.Windows.Forms.Button
    Friend WithEvents btnGetToken As System.Windows.Forms.Button
    Friend WithEvents txtToken As System.Windows.Forms.TextBox
    Friend WithEvents txtPAN4Token As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteToken As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtNewPAN As System.Windows.Forms.TextBox
    Friend WithEvents btnReplacePAN As System.Windows.Forms.Button
    Friend WithEvents btnQueryTokens As System.Windows.Forms.Button
    Friend WithEvents btnDelALLtokens As System.Windows.Forms.Button
    Friend WithEvents btnVACUUM As System.Windows.Forms.Button
    Friend WithEvents chkSysTokens As System.Windows.Forms.CheckBox
    Friend WithEvents btnTerminalINFO As System.Windows.Forms.Button
    Friend WithEvents btnDelTokenbyCC As System.Windows.Forms.Button
    Friend WithEvents lblwsURL As System.Windows.Forms.Label
    Friend WithEvents btnGetTokenByPAN As System.Windows.Forms.Button

End Class
