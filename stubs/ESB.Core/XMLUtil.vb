' Stand-in for the ESB framework's XMLUtil, which lies outside this program: only the member that
' Form1 calls, compiled into the program.
Namespace Global.ESB.Core.XMLSchemaClasses

    Public Class XMLUtil

        ''' <summary>
        ''' Reads sXml into a new object of oType with XmlSerializer.
        ''' </summary>
        Public Function DeSerialize(ByVal sXml As String, ByVal oType As Type) As Object

            Using oReader As New IO.StringReader(sXml)
                Return New Xml.Serialization.XmlSerializer(oType).Deserialize(oReader)
            End Using

        End Function

    End Class

End Namespace
