Namespace Global.CbaMobileServices

    ''' <summary>
    ''' Client of the bank's mobile JSON service. Each request is the body read from
    ''' Data\Json\[Operation].Rq.json with its fields filled, POSTed to ServiceUrl followed by the
    ''' operation with the session on a cookie; the JSON answer comes back as XML under "root".
    ''' </summary>
    Public Class CbaMobileServices

        Public Username As String
        Public Password As String
        Public AccountPortfolio As String
        ''' <summary>
        ''' Milliseconds that the last request took.
        ''' </summary>
        Public ResponseTime As Long
        Private m_oCookies As New Net.CookieContainer

        ''' <summary>
        ''' The program folder's Data\. Form1 passes it unquoted to the tools, so it holds no spaces.
        ''' </summary>
        Public ReadOnly Property BaseFilePath() As String
            Get
                Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data\")
            End Get
        End Property

        ''' <summary>
        ''' Logs in with Username and Password and keeps the portfolio in AccountPortfolio. False
        ''' starts a new session; True keeps the one held.
        ''' </summary>
        Public Function RetrieveAccountPortfolio(ByVal bKeepSession As Boolean) As String

            Dim oRequest As Newtonsoft.Json.Linq.JObject = ReadRequest("Login")

            If Not bKeepSession Then
                m_oCookies = New Net.CookieContainer
            End If

            oRequest("Username") = Username
            oRequest("Password") = Password
            AccountPortfolio = SendRequest("Login", oRequest)

            Return AccountPortfolio

        End Function

        ''' <summary>
        ''' History of the account at this position (1-based) of the portfolio.
        ''' </summary>
        Public Function RetrieveTxnHistory(ByVal iAccountIndex As Integer) As String

            Dim oRequest As Newtonsoft.Json.Linq.JObject = ReadRequest("TransactionHistory")

            oRequest("AccountIndex") = iAccountIndex

            Return SendRequest("TransactionHistory", oRequest)

        End Function

        Public Function InitTransfer() As String
            Return SendRequest("InitTransfer", ReadRequest("InitTransfer"))
        End Function

        ''' <summary>
        ''' Moves dAmount from the From account at this position (1-based) to the account with this Id.
        ''' </summary>
        Public Function Transfer(ByVal iFromAccountIndex As Integer, ByVal sToAccountId As String, ByVal dAmount As Decimal) As String

            Dim oRequest As Newtonsoft.Json.Linq.JObject = ReadRequest("Transfer")

            oRequest("FromAccountIndex") = iFromAccountIndex
            oRequest("ToAccountId") = sToAccountId
            oRequest("Amount") = dAmount

            Return SendRequest("Transfer", oRequest)

        End Function

        Public Function GetRequestFromFile(ByVal sFile As String) As String
            Return IO.File.ReadAllText(BaseFilePath & sFile)
        End Function

        Public Function ConvertJsonDataToXml(ByVal sJson As String) As String
            Return Newtonsoft.Json.JsonConvert.DeserializeXmlNode(sJson, "root").OuterXml
        End Function

        Private Function ReadRequest(ByVal sOperation As String) As Newtonsoft.Json.Linq.JObject
            Return Newtonsoft.Json.Linq.JObject.Parse(GetRequestFromFile("Json\" & sOperation & ".Rq.json"))
        End Function

        Private Function SendRequest(ByVal sOperation As String, ByVal oRequest As Newtonsoft.Json.Linq.JObject) As String

            Dim oStopwatch As Stopwatch = Stopwatch.StartNew()
            Dim oHttpRequest As Net.HttpWebRequest
            Dim sJson As String

            oHttpRequest = Net.WebRequest.Create(Configuration.ConfigurationManager.AppSettings("ServiceUrl") & sOperation)
            oHttpRequest.Method = "POST"
            oHttpRequest.ContentType = "application/json"
            oHttpRequest.CookieContainer = m_oCookies

            Using oWriter As New IO.StreamWriter(oHttpRequest.GetRequestStream())
                oWriter.Write(oRequest.ToString())
            End Using

            Using oReader As New IO.StreamReader(oHttpRequest.GetResponse().GetResponseStream())
                sJson = oReader.ReadToEnd()
            End Using

            ResponseTime = oStopwatch.ElapsedMilliseconds

            Return ConvertJsonDataToXml(sJson)

        End Function

    End Class

End Namespace
