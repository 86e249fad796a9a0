' Stand-in for the bank's mobile JSON service, which lies outside this program. It listens on
' 127.0.0.1 only (port from its argument, else the one of ServiceUrl in src/App.config), reads its
' users, accounts and payees from BankData.json beside it at start and keeps changes in memory.
' Operations: Login, TransactionHistory, InitTransfer and Transfer. Errors are answers too:
' {"Error":"..."}.
Module BankService

    Private m_oData As JObject
    Private m_oSessions As New Dictionary(Of String, JObject)
    Private m_iReceiptNumber As Integer

    Sub Main(ByVal sArgs() As String)

        Dim oUrl As New UriBuilder(Configuration.ConfigurationManager.AppSettings("ServiceUrl"))
        Dim oListener As New Net.HttpListener

        If sArgs.Length > 0 Then
            oUrl.Port = sArgs(0)
        End If
        oUrl.Host = "127.0.0.1"

        m_oData = JObject.Parse(IO.File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "BankData.json"))

        oListener.Prefixes.Add(oUrl.Uri.ToString())
        oListener.Start()
        Console.WriteLine("Listening on " & oUrl.Uri.ToString())

        Do
            Dim oContext As Net.HttpListenerContext = oListener.GetContext()
            Dim bAnswer() As Byte = Text.Encoding.UTF8.GetBytes(Answer(oContext).ToString())

            oContext.Response.ContentType = "application/json"
            oContext.Response.OutputStream.Write(bAnswer, 0, bAnswer.Length)
            oContext.Response.Close()
        Loop

    End Sub

    ''' <summary>
    ''' The answer to one request, computed from the data and the request's JSON body.
    ''' </summary>
    Private Function Answer(ByVal oContext As Net.HttpListenerContext) As JObject

        Dim sOperation As String = oContext.Request.Url.Segments.Last()
        Dim oRequest As JObject
        Dim oCookie As Net.Cookie = oContext.Request.Cookies("SessionId")
        Dim oUser As JObject = Nothing

        Using oReader As New IO.StreamReader(oContext.Request.InputStream)
            oRequest = JObject.Parse(oReader.ReadToEnd())
        End Using

        If sOperation = "Login" Then
            Return Login(oRequest, oContext.Response)
        End If

        If oCookie Is Nothing OrElse Not m_oSessions.TryGetValue(oCookie.Value, oUser) Then
            Return ErrorAnswer("No session: log in first")
        End If

        Select Case sOperation
            Case "TransactionHistory"
                Return TransactionHistory(oUser, oRequest("AccountIndex"))
            Case "InitTransfer"
                Return New JObject(New JProperty("AccountsFrom", ListAccounts(oUser)), _
                                   New JProperty("AccountsToLinked", ListAccounts(oUser)), _
                                   New JProperty("AccountsToNotLinked", oUser("Payees")))
            Case "Transfer"
                Return Transfer(oUser, oRequest("FromAccountIndex"), oRequest("ToAccountId"), oRequest("Amount"))
            Case Else
                Return ErrorAnswer("Unknown operation " & sOperation)
        End Select

    End Function

    ''' <summary>
    ''' Checks Username and Password, starts a session on a cookie and answers the portfolio.
    ''' </summary>
    Private Function Login(ByVal oRequest As JObject, ByVal oResponse As Net.HttpListenerResponse) As JObject

        Dim sSessionId As String = Guid.NewGuid().ToString("N")

        For Each oUser As JObject In m_oData("Users")
            If oUser("Username").ToString() = oRequest("Username").ToString() AndAlso _
               oUser("Password").ToString() = oRequest("Password").ToString() Then

                m_oSessions(sSessionId) = oUser
                oResponse.SetCookie(New Net.Cookie("SessionId", sSessionId, "/"))

                Return New JObject(New JProperty("AccountGroups", _
                    New JObject(New JProperty("ListAccount", ListAccounts(oUser)))))

            End If
        Next

        Return ErrorAnswer("Wrong username or password")

    End Function

    Private Function TransactionHistory(ByVal oUser As JObject, ByVal iAccountIndex As Integer) As JObject

        Dim oAccount As JObject = AccountAt(oUser, iAccountIndex)
        Dim oTransactions As New JArray

        If oAccount Is Nothing Then
            Return ErrorAnswer("No account at position " & iAccountIndex)
        End If

        For Each oTran As JObject In oAccount("Transactions")
            oTransactions.Add(New JObject( _
                New JProperty("EffectiveDate", Today.AddDays(-CInt(oTran("DaysAgo"))).ToString("s")), _
                New JProperty("Description", oTran("Description")), _
                New JProperty("Amount", FormatAmount(oTran("Amount")))))
        Next

        Return New JObject(New JProperty("Transactions", oTransactions))

    End Function

    ''' <summary>
    ''' Moves dAmount from the account at this position (1-based) to the account with this Id, with
    ''' a transaction dated today on each, and answers a receipt with the new balances.
    ''' </summary>
    Private Function Transfer(ByVal oUser As JObject, ByVal iFromAccountIndex As Integer, ByVal sToAccountId As String, ByVal dAmount As Decimal) As JObject

        Dim oFrom As JObject = AccountAt(oUser, iFromAccountIndex)
        Dim oTo As JObject = oUser("Accounts").FirstOrDefault(Function(oAccount) oAccount("Id").ToString() = sToAccountId)

        If oFrom Is Nothing Then
            Return ErrorAnswer("No account at position " & iFromAccountIndex)
        ElseIf oTo Is Nothing Then
            Return ErrorAnswer("No account with Id " & sToAccountId)
        ElseIf dAmount <= 0 OrElse dAmount > CDec(oFrom("Balance")) Then
            Return ErrorAnswer("Amount must be above 0 and within the From balance")
        End If

        oFrom("Balance") = CDec(oFrom("Balance")) - dAmount
        oTo("Balance") = CDec(oTo("Balance")) + dAmount
        oFrom("Transactions").Value(Of JArray).Insert(0, New JObject(New JProperty("DaysAgo", 0), _
            New JProperty("Description", "Transfer to " & oTo("AccountNumber").ToString()), New JProperty("Amount", -dAmount)))
        oTo("Transactions").Value(Of JArray).Insert(0, New JObject(New JProperty("DaysAgo", 0), _
            New JProperty("Description", "Transfer from " & oFrom("AccountNumber").ToString()), New JProperty("Amount", dAmount)))
        m_iReceiptNumber = m_iReceiptNumber + 1

        Return New JObject(New JProperty("Receipt", New JObject( _
            New JProperty("ReceiptNumber", m_iReceiptNumber), _
            New JProperty("Amount", FormatAmount(dAmount).Replace("CR", "")), _
            New JProperty("FromAccount", AccountAnswer(oFrom)), _
            New JProperty("ToAccount", AccountAnswer(oTo)))))

    End Function

    ''' <summary>
    ''' The account at this position (1-based) of the user's accounts, or Nothing.
    ''' </summary>
    Private Function AccountAt(ByVal oUser As JObject, ByVal iAccountIndex As Integer) As JObject

        If iAccountIndex < 1 OrElse iAccountIndex > oUser("Accounts").Count() Then
            Return Nothing
        End If

        Return oUser("Accounts")(iAccountIndex - 1)

    End Function

    Private Function ListAccounts(ByVal oUser As JObject) As JArray
        Return New JArray(oUser("Accounts").Select(Function(oAccount) AccountAnswer(oAccount)))
    End Function

    Private Function AccountAnswer(ByVal oAccount As JObject) As JObject
        Return New JObject(New JProperty("Id", oAccount("Id")), _
                           New JProperty("AccountName", oAccount("AccountName")), _
                           New JProperty("AccountNumber", oAccount("AccountNumber")), _
                           New JProperty("Balance", FormatAmount(oAccount("Balance"))))
    End Function

    ''' <summary>
    ''' -500 gives "$500.00DR" (owed), 1520 gives "$1520.00CR".
    ''' </summary>
    Private Function FormatAmount(ByVal dAmount As Decimal) As String
        Return "$" & Math.Abs(dAmount).ToString("0.00", Globalization.CultureInfo.InvariantCulture) & If(dAmount < 0, "DR", "CR")
    End Function

    Private Function ErrorAnswer(ByVal sError As String) As JObject
        Return New JObject(New JProperty("Error", sError))
    End Function

End Module
