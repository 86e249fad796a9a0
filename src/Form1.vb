' Drives a mobile-banking service object through a series of button steps and adds a tool that
' turns JSON sample files into XML, XSD and VB code. Logging in fills the account list; the picked
' account then selects the transaction history request and the balance and Id read from the
' service's AccountPortfolio XML. Debits from the history are summed into the interest-free
' figure, which is combined with the current balance to get a transfer amount. The text boxes
' carry data between steps, so each step needs the ones before it to have filled them.
Imports CbaMobileServices

Public Class Form1

    Private m_oCbaMobileServices As New CbaMobileServices.CbaMobileServices()
    ''' <summary>
    ''' Running total of the debits CumulateAmount adds. CalculateInterestFreeBalances sets it to 0
    ''' before each count.
    ''' </summary>
    Private m_dAmt As Decimal
    ''' <summary>
    ''' Credentials go onto the shared service object before the request, and later requests use
    ''' that same object.
    ''' </summary>
    Private Sub btnSendLoginRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendLoginRequest.Click
        m_oCbaMobileServices.Username = txtUsername.Text
        m_oCbaMobileServices.Password = txtPassword.Text

        With m_oCbaMobileServices
            TextBox1.Text = .RetrieveAccountPortfolio(False)
            lblResponseTime.Text = .ResponseTime
        End With

        ' Fills the combo from the response text now in TextBox1, so combo positions follow the
        ' order of ListAccount elements in that text.
        PopulateAccountListCombo(TextBox1.Text)

    End Sub

    Private Sub btnSendTxnHistoryRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendTxnHistoryRequest.Click

        With m_oCbaMobileServices
            ' SelectedIndex is 0-based, so the first listed account is sent as 1.
            TextBox2.Text = .RetrieveTxnHistory(cmbAccounts.SelectedIndex + 1)
            lblResponseTime.Text = .ResponseTime
        End With

    End Sub

    Private Sub btnGetNonInterestFreeBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNonInterestFreeBalance.Click

        Dim sBalXPath As String
        Dim sIdXPath As String
        ' The account picked in the list of step 2, counted as step 2 counts it.
        Dim iAccountIndex As Integer = cmbAccounts.SelectedIndex + 1

        Dim oXmlDocument As System.Xml.XmlDocument
        Dim oBalXmlNode As System.Xml.XmlNode
        Dim oIdXmlNode As Xml.XmlNode

        Dim sBal As String
        Dim sId As String

        ' XPath positions start at 1, so an index of 2 selects the second ListAccount, the same
        ' entry shown second in the combo.
        sBalXPath = String.Concat("/root/AccountGroups/ListAccount[", iAccountIndex, "]/Balance")
        sIdXPath = String.Concat("/root/AccountGroups/ListAccount[", iAccountIndex, "]/Id")

        oXmlDocument = New Xml.XmlDocument
        oXmlDocument.LoadXml(m_oCbaMobileServices.AccountPortfolio)

        oBalXmlNode = oXmlDocument.SelectSingleNode(sBalXPath)
        oIdXmlNode = oXmlDocument.SelectSingleNode(sIdXPath)

        ' SelectSingleNode gives Nothing when no account is picked, and InnerText then throws.
        sBal = oBalXmlNode.InnerText
        sId = oIdXmlNode.InnerText

        txtCurrentBalance.Text = sBal
        txtAccountId.Text = sId

    End Sub

    Private Sub btnGetInterestFreeBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetInterestFreeBalance.Click
        txtInterestFreeBalance.Text = CalculateInterestFreeBalances(m_oCbaMobileServices.AccountPortfolio)
    End Sub

    ''' <summary>
    ''' Reads the history from TextBox2, so the history step must have filled it. Returns the sum of
    ''' debit amounts dated within the last 30 days as plain digits with no "$" or "DR".
    ''' </summary>
    Public Function CalculateInterestFreeBalances(ByVal sXml As String) As String

        Dim oXMLUtil As New ESB.Core.XMLSchemaClasses.XMLUtil()
        Dim oMob As FOLMobileClient.XmlSchemaClasses.CbaMobile.TransactionHistoryRs.version_1_0_0_0.root
        Dim oInterestFreePeriod As TimeSpan

        oMob = oXMLUtil.DeSerialize(TextBox2.Text, GetType(FOLMobileClient.XmlSchemaClasses.CbaMobile.TransactionHistoryRs.version_1_0_0_0.root))

        ' 30 days, 0 hours, 0 minutes, 0 seconds.
        oInterestFreePeriod = New TimeSpan(30, 0, 0, 0)

        ' Resets the total so that pressing the button again does not add to the previous result.
        m_dAmt = 0
        For Each oTran In oMob.Transactions
            ' Today is midnight of the current date, so the cutoff is midnight 30 days back; a
            ' transaction dated exactly then is left out because the test is strictly greater.
            If oTran.EffectiveDate > Today - oInterestFreePeriod Then
                CumulateAmount(oTran.Amount)
            End If
        Next

        Return m_dAmt.ToString

    End Function

    ''' <summary>
    ''' Adds the amount to m_dAmt only when it is a debit. InStr returns the match position, and any
    ''' non-zero position counts as True. "CR" is tested first, so text holding both markers counts
    ''' as credit. Example: "$120.50DR" becomes "120.50" and adds 120.50.
    ''' </summary>
    Public Function CumulateAmount(ByVal sAmt As String) As Decimal

        If InStr(sAmt, "CR") Then
            Return 0
        ElseIf InStr(sAmt, "DR") Then

            sAmt = Replace(sAmt, "DR", "")
            sAmt = Replace(sAmt, "$", "")

            ' The string is converted to Decimal implicitly, using the current culture.
            m_dAmt = m_dAmt + sAmt
            Return sAmt

        End If

    End Function
    Public Sub PopulateAccountListCombo(ByVal sXml As String)

        cmbAccounts.Items.Clear()

        Dim sAccIdXpath As String
        Dim oXmlNodeList As Xml.XmlNodeList
        Dim oXmlDocument As Xml.XmlDocument
        Dim oXmlNode As Xml.XmlNode


        ' Matches every ListAccount; each item shown is the InnerText of one element, which joins
        ' the text of all its child elements.
        sAccIdXpath = String.Concat("/root/AccountGroups/ListAccount")

        oXmlDocument = New Xml.XmlDocument
        oXmlDocument.LoadXml(sXml)

        oXmlNodeList = oXmlDocument.SelectNodes(sAccIdXpath)

        For Each oXmlNode In oXmlNodeList
            cmbAccounts.Items.Add(oXmlNode.InnerText)
        Next


    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PopulateAccountListCombo(TextBox1.Text)
    End Sub

    Private Sub CreateXMLforJSONData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateXMLforJSONData.Click

        CreateXML_XSD_Code("C:\Data\Projects\CBA\NetBankJsonApi\FOLMobileClient\Data\Json")

    End Sub

    ''' <summary>
    ''' For each file in the service's Json folder: writes the converted XML, runs xsd.exe to infer
    ''' a schema from it, then runs xsd2code to generate VB from that schema. Each process is
    ''' awaited before the next starts because each one reads the previous one's output.
    ''' </summary>
    Public Sub CreateXML_XSD_Code(ByVal sJsonDataPath As String)

        Dim oMobService As New CbaMobileServices.CbaMobileServices

        Dim sJsonXsdPath As String = "C:\Program Files (x86)\Microsoft SDKs\Windows\v6.0A\bin\"
        Dim sXsd2CodePath As String = "C:\ESB\Dev\Source\ESB\Base\Bin\Tools\"
        Dim sCodeFilePathName As String
        Dim sCodeArgumentList(0) As String
        Dim sCodeStringList As New Specialized.StringCollection
        Dim sXsdArgumentList(0) As String
        Dim sXsdStringList As New Specialized.StringCollection
        sCodeStringList.Add("")
        sXsdStringList.Add("")

        For Each sFileNameAndPath As String In My.Computer.FileSystem.GetFiles(oMobService.BaseFilePath & "Json")

            Dim proc As Process
            Dim sFilename As String
            Dim sXmlFilePathName As String
            Dim sXsdFilePathName As String

            sFilename = My.Computer.FileSystem.GetName(sFileNameAndPath)

            With oMobService

                ' write XML file
                sXmlFilePathName = oMobService.BaseFilePath & "XML\" & sFilename & ".xml"
                ' False overwrites any earlier XML file of the same name instead of appending to
                ' it.
                My.Computer.FileSystem.WriteAllText(sXmlFilePathName, _
                    .ConvertJsonDataToXml(.GetRequestFromFile("Json\" & sFilename)), _
                    False)

                ' generate xsd
                sXsdFilePathName = oMobService.BaseFilePath & "XSD\" & sFilename & ".xsd"

                ' Arguments are not quoted, so BaseFilePath must contain no spaces. Mono reads a
                ' backslash in them as an escape, so they go with slashes.
                proc = Process.Start(sJsonXsdPath & "xsd.exe", Replace(sXmlFilePathName & " /outputdir:" & oMobService.BaseFilePath & "XSD\", "\", "/"))

                proc.WaitForExit()
                proc.Dispose()

                ' generate vb
                sXsdStringList(0) = sXsd2CodePath & "xsd2code.exe " & _
                                    sXsdFilePathName & _
                                    " " & _
                                    GetNamespaceFromFileName(sFilename) & _
                                    " " & _
                                    oMobService.BaseFilePath & "Code\" & GetCodeFileNameFromFileName(sFilename)
                sXsdStringList.CopyTo(sXsdArgumentList, 0)

                ' Arguments are the schema path, the namespace, the output code path and "vb",
                ' with backslashes turned into slashes as for xsd.exe.
                proc = Process.Start(sXsd2CodePath & "xsd2code.exe", Replace(sXsdFilePathName & _
                                                                    " " & _
                                                                    GetNamespaceFromFileName(sFilename) & _
                                                                    " " & _
                                                                    oMobService.BaseFilePath & "Code\" & GetCodeFileNameFromFileName(sFilename) & _
                                                                    " vb", "\", "/"))

                proc.WaitForExit()
                proc.Dispose()

                sCodeFilePathName = oMobService.BaseFilePath & "Code\" & sFilename & ".vb"

            End With

        Next

    End Sub

    ''' <summary>
    ''' Joins the first two dot-separated parts of the name. Example: "TransactionHistory.Rs.json"
    ''' gives "CbaMobile.TransactionHistoryRs.version_1_0_0_0". A name with no dot throws, because
    ''' Split then returns only one element.
    ''' </summary>
    Private Function GetNamespaceFromFileName(ByVal sFilename As String) As String

        Return "CbaMobile." & Split(sFilename, ".")(0) & Split(sFilename, ".")(1) & ".version_1_0_0_0"

    End Function

    Private Function GetCodeFileNameFromFileName(ByVal sFilename As String) As String

        ' Same first two parts, so "TransactionHistory.Rs.json" gives "TransactionHistoryRs.vb".
        Return Split(sFilename, ".")(0) & Split(sFilename, ".")(1) & ".vb"

    End Function

    Private Sub btnSendInitTransferRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendInitTransferRequest.Click

        txtInitTransferRs.Text = m_oCbaMobileServices.InitTransfer()
        lblResponseTime.Text = m_oCbaMobileServices.ResponseTime

        PopulateAccountListComboForTransfer(txtInitTransferRs.Text)

    End Sub

    Private Sub btnCalcAmtToTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcAmtToTransfer.Click

        Dim dAmt As Decimal
        Dim dCurrBal As Decimal
        Dim dInterestFreeBal As Decimal

        dCurrBal = GetBalance(txtCurrentBalance.Text)
        dInterestFreeBal = GetBalance(txtInterestFreeBalance.Text)
        ' Debit balances come back negative from GetBalance, so negating gives the amount owed.
        ' Example: "$1000.00DR" gives -1000 and an interest-free text of "300" gives 300, so 1000
        ' - 300 = 700.
        dAmt = (-dCurrBal) - dInterestFreeBal

        txtTransferAmountToEnsureInterestFreeBalance.Text = dAmt

    End Sub

    ''' <summary>
    ''' Credit stays positive, debit turns negative, and text with neither marker is taken as
    ''' positive. Example: "$500.00CR" gives 500 and "$200.00DR" gives -200.
    ''' </summary>
    Private Function GetBalance(ByVal sAmt As String) As Decimal

        If InStr(sAmt, "CR") Then

            sAmt = Replace(sAmt, "CR", "")
            sAmt = Replace(sAmt, "$", "")

            Return sAmt

        ElseIf InStr(sAmt, "DR") Then

            sAmt = Replace(sAmt, "DR", "")
            sAmt = Replace(sAmt, "$", "")

            Return -sAmt

        Else

            sAmt = Replace(sAmt, "$", "")

            Return sAmt

        End If

    End Function
    Public Sub PopulateAccountListComboForTransfer(ByVal sXml As String)

        cmbFromAccounts.Items.Clear()
        cmbToAccounts.Items.Clear()

        Dim sAccFromIdXpath As String
        Dim sAccToIdXpath As String
        Dim sAccToNotLinkedIdXpath As String
        Dim oXmlNodeList As Xml.XmlNodeList
        Dim oXmlDocument As Xml.XmlDocument
        Dim oXmlNode As Xml.XmlNode


        ' Each From item is the whole InnerText of one AccountsFrom element, in document order,
        ' which matches the index later sent to Transfer.
        sAccFromIdXpath = String.Concat("/root/AccountsFrom")
        sAccToIdXpath = String.Concat("/root/AccountsToLinked")
        sAccToNotLinkedIdXpath = String.Concat("/root/AccountsToNotLinked")

        oXmlDocument = New Xml.XmlDocument
        oXmlDocument.LoadXml(sXml)

        oXmlNodeList = oXmlDocument.SelectNodes(sAccFromIdXpath)

        For Each oXmlNode In oXmlNodeList
            cmbFromAccounts.Items.Add(oXmlNode.InnerText)
        Next

        Dim doc As XDocument = XDocument.Parse(sXml)

        For Each nd As Xml.Linq.XElement In _
            doc.Elements("root").Elements("AccountsToLinked")

            ' VB's Value property on an element sequence gives the value of the first matching
            ' child, or Nothing if there is none. The "***" separator is what the transfer step
            ' splits on to recover the Id.
            cmbToAccounts.Items.Add( _
                nd.Elements("Id").Value & "***" & _
                nd.Elements("AccountNumber").Value)

        Next

    End Sub

    Private Sub btnTransferMinForIntFreeBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferMinForIntFreeBalance.Click

        ' The text is compared as a number, so only a positive amount is sent.
        If txtTransferAmountToEnsureInterestFreeBalance.Text > 0 Then

            ' From counts as step 2 does, position plus one; To entries read "Id***AccountNumber".
            With m_oCbaMobileServices
                txtInitTransferRs.Text = .Transfer(cmbFromAccounts.SelectedIndex + 1, _
                                                   Split(cmbToAccounts.Text, "***")(0), _
                                                   txtTransferAmountToEnsureInterestFreeBalance.Text)
                lblResponseTime.Text = .ResponseTime
            End With

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim oOpenFileDialog As New OpenFileDialog

        ' Opens in the same Json folder that CreateXML_XSD_Code reads from.
        oOpenFileDialog.InitialDirectory = m_oCbaMobileServices.BaseFilePath & "Json"

        If oOpenFileDialog.ShowDialog() = DialogResult.OK Then
            TextBox3.Text = My.Computer.FileSystem.ReadAllText(oOpenFileDialog.FileName)
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Converts whatever JSON is in TextBox3, so one file can be checked by hand before running
        ' the full code generation.
        TextBox4.Text = m_oCbaMobileServices.ConvertJsonDataToXml(TextBox3.Text)
    End Sub

    Private Sub btnTestInitTransferResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestInitTransferResponse.Click
        ' Parses the text now in the box, which may have been edited, without calling the service
        ' again.
        PopulateAccountListComboForTransfer(txtInitTransferRs.Text)
    End Sub
End Class
