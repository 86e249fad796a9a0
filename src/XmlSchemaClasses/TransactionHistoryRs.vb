Namespace Global.FOLMobileClient.XmlSchemaClasses.CbaMobile.TransactionHistoryRs.version_1_0_0_0

    ''' <summary>
    ''' The TransactionHistory answer under "root": the class that xsd2code makes from
    ''' Data\Json\TransactionHistory.Rs.json, kept by hand with the members that Form1 reads.
    ''' </summary>
    <Xml.Serialization.XmlRoot("root")> _
    Public Class root

        ''' <summary>
        ''' Exists when the answer has no transactions.
        ''' </summary>
        <Xml.Serialization.XmlElement("Transactions")> _
        Public Transactions As New List(Of rootTransactions)

    End Class

    Public Class rootTransactions

        Public EffectiveDate As Date
        ''' <summary>
        ''' "$12.50DR" for a debit, "$100.00CR" for a credit.
        ''' </summary>
        Public Amount As String

    End Class

End Namespace
