''' <summary>
''' Steps 1-7 and Test Parse Init Transfer Response, clicked on a shown Form1 against the bank service
''' stand-in, which each test starts afresh with the data of BankData.json.
''' </summary>
Public Class CommsHandlingTests
    Implements IDisposable

    Private m_oService As Process
    Private m_oForm As New Form1

    Public Sub New()

        ' The service is started under mono with no argument, so it listens on the port of
        ' ServiceUrl. UseShellExecute must be False for standard output to be redirected.
        m_oService = Process.Start(New ProcessStartInfo("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BankService.exe")) With { _
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' The service prints its Listening line only after its listener has started, so waiting
        ' for this first line keeps the form from sending before the service can answer.
        m_oService.StandardOutput.ReadLine()
        m_oForm.Show()

    End Sub

    ''' <summary>
    ''' Killing the service drops every change a test made, so the next test starts again from
    ''' BankData.json. WaitForExit keeps the next service from starting while this one still runs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_oForm.Close()
        m_oService.Kill()
        m_oService.WaitForExit()
    End Sub

    Private Sub Login(ByVal sPassword As String)
        m_oForm.txtUsername.Text = "demo"
        m_oForm.txtPassword.Text = sPassword
        m_oForm.btnSendLoginRequest.PerformClick()
    End Sub

    ''' <summary>
    ''' Logs in, picks the card "1234 5678 9012 3456" and shows its history (steps 1 and 2).
    ''' </summary>
    Private Sub ShowCardHistory()
        Login("demo123")
        m_oForm.cmbAccounts.SelectedIndex = 1
        m_oForm.btnSendTxnHistoryRequest.PerformClick()
    End Sub

    <Fact>
    Public Sub Step1LogsInAndListsAccountsAndWrongPasswordEmptiesTheList()

        Login("demo123")

        Assert.Contains("<ListAccount><Id>1002</Id>", m_oForm.TextBox1.Text)
        Assert.Equal(3, m_oForm.cmbAccounts.Items.Count)
        Assert.True(IsNumeric(m_oForm.lblResponseTime.Text))

        Login("wrong")

        ' A failed login answers only an Error element, so the accounts of the previous login must
        ' be cleared from the combo.
        Assert.Equal("<root><Error>Wrong username or password</Error></root>", m_oForm.TextBox1.Text)
        Assert.Empty(m_oForm.cmbAccounts.Items)

    End Sub

    <Fact>
    Public Sub Step2ShowsHistoryOfPickedAccountAndErrorWithNoPick()

        Login("demo123")
        m_oForm.btnSendTxnHistoryRequest.PerformClick()

        ' The service reports the position it was sent, so with nothing picked the form sends 0.
        Assert.Contains("<Error>No account at position 0</Error>", m_oForm.TextBox2.Text)

        m_oForm.cmbAccounts.SelectedIndex = 1
        m_oForm.btnSendTxnHistoryRequest.PerformClick()

        Assert.Contains("<Description>Coffee Shop</Description><Amount>$12.50DR</Amount>", m_oForm.TextBox2.Text)

    End Sub

    <Fact>
    Public Sub Step3FillsFromAndToAccounts()

        Login("demo123")
        m_oForm.btnSendInitTransferRequest.PerformClick()

        Assert.Contains("<AccountsToNotLinked><Id>P01</Id>", m_oForm.txtInitTransferRs.Text)
        Assert.Equal(3, m_oForm.cmbFromAccounts.Items.Count)
        ' To items read Id, three asterisks and AccountNumber; index 1 is the card.
        Assert.Equal("1002***1234 5678 9012 3456", m_oForm.cmbToAccounts.Items(1))

    End Sub

    <Fact>
    Public Sub Step4ShowsBalanceAndIdOfPickedAccount()

        ShowCardHistory()
        m_oForm.btnGetNonInterestFreeBalance.PerformClick()

        Assert.Equal("$500.00DR", m_oForm.txtCurrentBalance.Text)
        Assert.Equal("1002", m_oForm.txtAccountId.Text)

        ' Picking another account and pressing again must replace both boxes.
        m_oForm.cmbAccounts.SelectedIndex = 0
        m_oForm.btnGetNonInterestFreeBalance.PerformClick()

        Assert.Equal("$1520.00CR", m_oForm.txtCurrentBalance.Text)
        Assert.Equal("1001", m_oForm.txtAccountId.Text)

    End Sub

    ''' <summary>
    ''' Of the card's debits only $12.50 (1 day ago) and $40.00 (29 days ago) count: the $100.00CR
    ''' credit does not, nor $25.00 at midnight 30 days ago, nor $522.50 45 days ago. A second
    ''' press counts them afresh.
    ''' </summary>
    <Fact>
    Public Sub Step5AddsDebitsOfTheLast30Days()

        ShowCardHistory()
        m_oForm.btnGetInterestFreeBalance.PerformClick()

        Assert.Equal(52.5D, CDec(m_oForm.txtInterestFreeBalance.Text))

        m_oForm.btnGetInterestFreeBalance.PerformClick()

        Assert.Equal(52.5D, CDec(m_oForm.txtInterestFreeBalance.Text))

    End Sub

    <Fact>
    Public Sub Step6SubtractsInterestFreeBalanceFromWhatIsOwed()

        ShowCardHistory()
        m_oForm.btnGetNonInterestFreeBalance.PerformClick()
        m_oForm.btnGetInterestFreeBalance.PerformClick()
        m_oForm.btnCalcAmtToTransfer.PerformClick()

        ' 447.5 is the $500.00 owed on the card less the 52.5 of interest-free debits.
        Assert.Equal(447.5D, CDec(m_oForm.txtTransferAmountToEnsureInterestFreeBalance.Text))

        ' A credit balance counts as a negative amount owed: -100 less 52.5 gives -152.5.
        m_oForm.txtCurrentBalance.Text = "$100.00CR"
        m_oForm.btnCalcAmtToTransfer.PerformClick()

        Assert.Equal(-152.5D, CDec(m_oForm.txtTransferAmountToEnsureInterestFreeBalance.Text))

    End Sub

    <Fact>
    Public Sub Step7TransfersTheAmountAboveZeroOnly()

        Login("demo123")
        m_oForm.btnSendInitTransferRequest.PerformClick()
        m_oForm.cmbFromAccounts.SelectedIndex = 0
        m_oForm.cmbToAccounts.SelectedIndex = 1
        Dim sInitTransferRs As String = m_oForm.txtInitTransferRs.Text

        ' An amount of 0 sends no Transfer, so the InitTransfer answer stays in the box unchanged.
        m_oForm.txtTransferAmountToEnsureInterestFreeBalance.Text = "0"
        m_oForm.btnTransferMinForIntFreeBalance.PerformClick()

        Assert.Equal(sInitTransferRs, m_oForm.txtInitTransferRs.Text)

        ' Moves 447.50 from 1001 (index 0) to the card 1002 (index 1). The receipt is number 1
        ' because the service started afresh for this test, and its amount is the formatted amount
        ' with CR removed.
        m_oForm.txtTransferAmountToEnsureInterestFreeBalance.Text = "447.50"
        m_oForm.btnTransferMinForIntFreeBalance.PerformClick()
        Assert.Contains("<Receipt><ReceiptNumber>1</ReceiptNumber><Amount>$447.50</Amount>", m_oForm.txtInitTransferRs.Text)
        ' Logging in again fetches the new balances: 1520 less 447.50 gives $1072.50CR, and 500
        ' owed less 447.50 leaves $52.50DR.
        Login("demo123")

        Assert.Contains("<Id>1001</Id><AccountName>Everyday Account</AccountName><AccountNumber>062000 12345678</AccountNumber><Balance>$1072.50CR</Balance>", m_oForm.TextBox1.Text)
        Assert.Contains("<Id>1002</Id><AccountName>Credit Card</AccountName><AccountNumber>1234 5678 9012 3456</AccountNumber><Balance>$52.50DR</Balance>", m_oForm.TextBox1.Text)

    End Sub

    <Fact>
    Public Sub TestParseInitTransferResponseRefillsCombosFromEditedText()

        ' No request is sent here: the combos are refilled from the XML in the box, with From
        ' items by Id alone and To items as Id***AccountNumber.
        m_oForm.txtInitTransferRs.Text = "<root><AccountsFrom><Id>7</Id></AccountsFrom><AccountsToLinked><Id>8</Id><AccountNumber>99</AccountNumber></AccountsToLinked></root>"
        m_oForm.btnTestInitTransferResponse.PerformClick()

        Assert.Equal({"7"}, m_oForm.cmbFromAccounts.Items.Cast(Of String)())
        Assert.Equal({"8***99"}, m_oForm.cmbToAccounts.Items.Cast(Of String)())

    End Sub

End Class
