''' <summary>
''' The Data Handling tab, on the Data folder copied beside the tests. CreateXML needs the tool links
''' that stubs/setup.sh makes.
''' </summary>
Public Class DataHandlingTests

    <Fact>
    Public Sub CreateXmlWritesXmlXsdAndCodeForEachJsonFile()

        Dim sData As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data/")

        ' Emptying the output folders first means every file checked below must have been written
        ' by this click.
        For Each sFolder As String In {"XML", "XSD", "Code"}
            For Each sFile As String In IO.Directory.GetFiles(sData & sFolder)
                IO.File.Delete(sFile)
            Next
        Next

        Using oForm As New Form1
            oForm.Show()
            oForm.TabControl1.SelectedTab = oForm.TabPage2
            oForm.CreateXMLforJSONData.PerformClick()
        End Using

        For Each sFile As String In IO.Directory.GetFiles(sData & "Json")
            ' Each output keeps the whole input name, extension included, so Login.Rq.json gives
            ' Login.Rq.json.xml.
            Assert.True(IO.File.Exists(sData & "XML/" & IO.Path.GetFileName(sFile) & ".xml"), sFile)
            Assert.True(IO.File.Exists(sData & "XSD/" & IO.Path.GetFileName(sFile) & ".xsd"), sFile)
        Next
        ' The code file drops the dots and the json extension of TransactionHistory.Rs.json, and
        ' its namespace starts with CbaMobile.
        Assert.Contains("Namespace CbaMobile.TransactionHistoryRs.version_1_0_0_0", IO.File.ReadAllText(sData & "Code/TransactionHistoryRs.vb"))

    End Sub

    <Fact>
    Public Sub ParseJsonDataShowsXmlUnderRoot()

        Using oForm As New Form1
            oForm.Show()
            oForm.TabControl1.SelectedTab = oForm.TabPage2
            ' Doubled quotes are VB's escape. Each element of the Payees array becomes its own
            ' Payees element under root.
            oForm.TextBox3.Text = "{""Payees"":[{""Id"":""P01""},{""Id"":""P02""}]}"
            oForm.Button2.PerformClick()

            Assert.Equal("<root><Payees><Id>P01</Id></Payees><Payees><Id>P02</Id></Payees></root>", oForm.TextBox4.Text)
        End Using

    End Sub

End Class
