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
        Me.btnSendLoginRequest = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSendTxnHistoryRequest = New System.Windows.Forms.Button()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblResponseTime = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbAccounts = New System.Windows.Forms.ComboBox()
        Me.btnGetInterestFreeBalance = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAccountId = New System.Windows.Forms.TextBox()
        Me.txtInterestFreeDays = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtInterestFreeBalance = New System.Windows.Forms.TextBox()
        Me.txtCurrentBalance = New System.Windows.Forms.TextBox()
        Me.btnGetNonInterestFreeBalance = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.CreateXMLforJSONData = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtInitTransferRs = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnSendInitTransferRequest = New System.Windows.Forms.Button()
        Me.btnTransferMinForIntFreeBalance = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTransferAmountToEnsureInterestFreeBalance = New System.Windows.Forms.TextBox()
        Me.btnCalcAmtToTransfer = New System.Windows.Forms.Button()
        Me.cmbFromAccounts = New System.Windows.Forms.ComboBox()
        Me.cmbToAccounts = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnTestInitTransferResponse = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSendLoginRequest
        '
        Me.btnSendLoginRequest.Location = New System.Drawing.Point(6, 6)
        Me.btnSendLoginRequest.Name = "btnSendLoginRequest"
        Me.btnSendLoginRequest.Size = New System.Drawing.Size(250, 23)
        Me.btnSendLoginRequest.TabIndex = 0
        Me.btnSendLoginRequest.Text = "1 - Send Login and Balances Request"
        Me.btnSendLoginRequest.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(-2, 250)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(278, 478)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(282, 250)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(294, 478)
        Me.TextBox2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-5, 234)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Account Balances Response"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(279, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Transaction History Response"
        '
        'btnSendTxnHistoryRequest
        '
        Me.btnSendTxnHistoryRequest.Location = New System.Drawing.Point(6, 35)
        Me.btnSendTxnHistoryRequest.Name = "btnSendTxnHistoryRequest"
        Me.btnSendTxnHistoryRequest.Size = New System.Drawing.Size(250, 23)
        Me.btnSendTxnHistoryRequest.TabIndex = 5
        Me.btnSendTxnHistoryRequest.Text = "2 - Send Account History Request"
        Me.btnSendTxnHistoryRequest.UseVisualStyleBackColor = True
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(826, 4)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(100, 20)
        Me.txtUsername.TabIndex = 6
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(826, 33)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtPassword.TabIndex = 7
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(756, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Username"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(759, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Password"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, -3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1210, 757)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnTestInitTransferResponse)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.cmbToAccounts)
        Me.TabPage1.Controls.Add(Me.cmbFromAccounts)
        Me.TabPage1.Controls.Add(Me.btnCalcAmtToTransfer)
        Me.TabPage1.Controls.Add(Me.txtTransferAmountToEnsureInterestFreeBalance)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.btnTransferMinForIntFreeBalance)
        Me.TabPage1.Controls.Add(Me.btnSendInitTransferRequest)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtInitTransferRs)
        Me.TabPage1.Controls.Add(Me.lblResponseTime)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.cmbAccounts)
        Me.TabPage1.Controls.Add(Me.btnGetInterestFreeBalance)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtAccountId)
        Me.TabPage1.Controls.Add(Me.txtInterestFreeDays)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtInterestFreeBalance)
        Me.TabPage1.Controls.Add(Me.txtCurrentBalance)
        Me.TabPage1.Controls.Add(Me.btnGetNonInterestFreeBalance)
        Me.TabPage1.Controls.Add(Me.btnSendLoginRequest)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TextBox2)
        Me.TabPage1.Controls.Add(Me.txtPassword)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtUsername)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.btnSendTxnHistoryRequest)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1202, 731)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Comms Handling"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblResponseTime
        '
        Me.lblResponseTime.AutoSize = True
        Me.lblResponseTime.Location = New System.Drawing.Point(407, 6)
        Me.lblResponseTime.Name = "lblResponseTime"
        Me.lblResponseTime.Size = New System.Drawing.Size(0, 13)
        Me.lblResponseTime.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(400, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 13)
        Me.Label10.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(304, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Response Time (ms)"
        '
        'cmbAccounts
        '
        Me.cmbAccounts.FormattingEnabled = True
        Me.cmbAccounts.Location = New System.Drawing.Point(262, 37)
        Me.cmbAccounts.Name = "cmbAccounts"
        Me.cmbAccounts.Size = New System.Drawing.Size(474, 21)
        Me.cmbAccounts.TabIndex = 17
        '
        'btnGetInterestFreeBalance
        '
        Me.btnGetInterestFreeBalance.Location = New System.Drawing.Point(553, 118)
        Me.btnGetInterestFreeBalance.Name = "btnGetInterestFreeBalance"
        Me.btnGetInterestFreeBalance.Size = New System.Drawing.Size(158, 23)
        Me.btnGetInterestFreeBalance.TabIndex = 16
        Me.btnGetInterestFreeBalance.Text = "5 - Get Interest Free Balance"
        Me.btnGetInterestFreeBalance.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(323, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Account ID"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(279, 183)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Interest Free Days"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(279, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Interest Free Balance"
        '
        'txtAccountId
        '
        Me.txtAccountId.Location = New System.Drawing.Point(393, 147)
        Me.txtAccountId.Name = "txtAccountId"
        Me.txtAccountId.Size = New System.Drawing.Size(142, 20)
        Me.txtAccountId.TabIndex = 12
        '
        'txtInterestFreeDays
        '
        Me.txtInterestFreeDays.Location = New System.Drawing.Point(393, 176)
        Me.txtInterestFreeDays.Name = "txtInterestFreeDays"
        Me.txtInterestFreeDays.Size = New System.Drawing.Size(142, 20)
        Me.txtInterestFreeDays.TabIndex = 12
        Me.txtInterestFreeDays.Text = "30"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(301, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Current Balance"
        '
        'txtInterestFreeBalance
        '
        Me.txtInterestFreeBalance.Location = New System.Drawing.Point(393, 118)
        Me.txtInterestFreeBalance.Name = "txtInterestFreeBalance"
        Me.txtInterestFreeBalance.Size = New System.Drawing.Size(142, 20)
        Me.txtInterestFreeBalance.TabIndex = 12
        '
        'txtCurrentBalance
        '
        Me.txtCurrentBalance.Location = New System.Drawing.Point(393, 92)
        Me.txtCurrentBalance.Name = "txtCurrentBalance"
        Me.txtCurrentBalance.Size = New System.Drawing.Size(142, 20)
        Me.txtCurrentBalance.TabIndex = 11
        '
        'btnGetNonInterestFreeBalance
        '
        Me.btnGetNonInterestFreeBalance.Location = New System.Drawing.Point(262, 64)
        Me.btnGetNonInterestFreeBalance.Name = "btnGetNonInterestFreeBalance"
        Me.btnGetNonInterestFreeBalance.Size = New System.Drawing.Size(231, 23)
        Me.btnGetNonInterestFreeBalance.TabIndex = 10
        Me.btnGetNonInterestFreeBalance.Text = "4 - GetNonInterestFreeBalance"
        Me.btnGetNonInterestFreeBalance.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.CreateXMLforJSONData)
        Me.TabPage2.Controls.Add(Me.TextBox4)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.TextBox3)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1202, 731)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Data Handling"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'CreateXMLforJSONData
        '
        Me.CreateXMLforJSONData.Location = New System.Drawing.Point(282, 23)
        Me.CreateXMLforJSONData.Name = "CreateXMLforJSONData"
        Me.CreateXMLforJSONData.Size = New System.Drawing.Size(202, 23)
        Me.CreateXMLforJSONData.TabIndex = 4
        Me.CreateXMLforJSONData.Text = "CreateXML for JSON data"
        Me.CreateXMLforJSONData.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(32, 440)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox4.Size = New System.Drawing.Size(1124, 250)
        Me.TextBox4.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(32, 411)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(299, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Parse JSON Data"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(32, 64)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox3.Size = New System.Drawing.Size(1124, 324)
        Me.TextBox3.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(32, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(218, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Load data from file"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtInitTransferRs
        '
        Me.txtInitTransferRs.Location = New System.Drawing.Point(593, 250)
        Me.txtInitTransferRs.Multiline = True
        Me.txtInitTransferRs.Name = "txtInitTransferRs"
        Me.txtInitTransferRs.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInitTransferRs.Size = New System.Drawing.Size(470, 478)
        Me.txtInitTransferRs.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(590, 234)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "InitTransfer Response"
        '
        'btnSendInitTransferRequest
        '
        Me.btnSendInitTransferRequest.Location = New System.Drawing.Point(6, 64)
        Me.btnSendInitTransferRequest.Name = "btnSendInitTransferRequest"
        Me.btnSendInitTransferRequest.Size = New System.Drawing.Size(250, 23)
        Me.btnSendInitTransferRequest.TabIndex = 24
        Me.btnSendInitTransferRequest.Text = "3 - Send Init Transfer Request"
        Me.btnSendInitTransferRequest.UseVisualStyleBackColor = True
        '
        'btnTransferMinForIntFreeBalance
        '
        Me.btnTransferMinForIntFreeBalance.Location = New System.Drawing.Point(740, 95)
        Me.btnTransferMinForIntFreeBalance.Name = "btnTransferMinForIntFreeBalance"
        Me.btnTransferMinForIntFreeBalance.Size = New System.Drawing.Size(378, 23)
        Me.btnTransferMinForIntFreeBalance.TabIndex = 25
        Me.btnTransferMinForIntFreeBalance.Text = "7 - Transfer Minimum Reqd amount to ensure Interest Free Balance"
        Me.btnTransferMinForIntFreeBalance.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(158, 208)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(229, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Amount to Tranfer to Ensure Interest Free Days"
        '
        'txtTransferAmountToEnsureInterestFreeBalance
        '
        Me.txtTransferAmountToEnsureInterestFreeBalance.Location = New System.Drawing.Point(393, 201)
        Me.txtTransferAmountToEnsureInterestFreeBalance.Name = "txtTransferAmountToEnsureInterestFreeBalance"
        Me.txtTransferAmountToEnsureInterestFreeBalance.Size = New System.Drawing.Size(142, 20)
        Me.txtTransferAmountToEnsureInterestFreeBalance.TabIndex = 27
        '
        'btnCalcAmtToTransfer
        '
        Me.btnCalcAmtToTransfer.Location = New System.Drawing.Point(553, 199)
        Me.btnCalcAmtToTransfer.Name = "btnCalcAmtToTransfer"
        Me.btnCalcAmtToTransfer.Size = New System.Drawing.Size(154, 23)
        Me.btnCalcAmtToTransfer.TabIndex = 28
        Me.btnCalcAmtToTransfer.Text = "6 - Calc Amt. to Transfer"
        Me.btnCalcAmtToTransfer.UseVisualStyleBackColor = True
        '
        'cmbFromAccounts
        '
        Me.cmbFromAccounts.FormattingEnabled = True
        Me.cmbFromAccounts.Location = New System.Drawing.Point(786, 134)
        Me.cmbFromAccounts.Name = "cmbFromAccounts"
        Me.cmbFromAccounts.Size = New System.Drawing.Size(332, 21)
        Me.cmbFromAccounts.TabIndex = 29
        '
        'cmbToAccounts
        '
        Me.cmbToAccounts.FormattingEnabled = True
        Me.cmbToAccounts.Location = New System.Drawing.Point(786, 161)
        Me.cmbToAccounts.Name = "cmbToAccounts"
        Me.cmbToAccounts.Size = New System.Drawing.Size(332, 21)
        Me.cmbToAccounts.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(750, 134)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "From"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(756, 169)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 13)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "To"
        '
        'btnTestInitTransferResponse
        '
        Me.btnTestInitTransferResponse.Location = New System.Drawing.Point(806, 221)
        Me.btnTestInitTransferResponse.Name = "btnTestInitTransferResponse"
        Me.btnTestInitTransferResponse.Size = New System.Drawing.Size(239, 23)
        Me.btnTestInitTransferResponse.TabIndex = 33
        Me.btnTestInitTransferResponse.Text = "Test Parse Init Transfer Response"
        Me.btnTestInitTransferResponse.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1251, 766)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSendLoginRequest As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSendTxnHistoryRequest As System.Windows.Forms.Button
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnGetNonInterestFreeBalance As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtInterestFreeBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtCurrentBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAccountId As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtInterestFreeDays As System.Windows.Forms.TextBox
    Friend WithEvents btnGetInterestFreeBalance As System.Windows.Forms.Button
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents lblResponseTime As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CreateXMLforJSONData As System.Windows.Forms.Button
    Friend WithEvents btnSendInitTransferRequest As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtInitTransferRs As System.Windows.Forms.TextBox
    Friend WithEvents txtTransferAmountToEnsureInterestFreeBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnTransferMinForIntFreeBalance As System.Windows.Forms.Button
    Friend WithEvents btnCalcAmtToTransfer As System.Windows.Forms.Button
    Friend WithEvents cmbFromAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbToAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents btnTestInitTransferResponse As System.Windows.Forms.Button

End Class
