' Stand-in for ESB's xsd2code.exe, which lies outside this program. Arguments: XSDFILE NAMESPACE
' CODEFILE vb. It hands on to Mono's xsd (/classes /language:VB /namespace:) and moves the file that
' xsd writes to CODEFILE.
Module Xsd2Code

    Function Main(ByVal sArgs() As String) As Integer

        Dim sOutputDir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim oXsd As Process

        IO.Directory.CreateDirectory(sOutputDir)
        oXsd = Process.Start("xsd", sArgs(0) & " /classes /language:VB /namespace:" & sArgs(1) & " /outputdir:" & sOutputDir)
        oXsd.WaitForExit()

        If oXsd.ExitCode = 0 Then
            IO.File.Copy(IO.Directory.GetFiles(sOutputDir)(0), sArgs(2), True)
        End If
        IO.Directory.Delete(sOutputDir, True)

        Return oXsd.ExitCode

    End Function

End Module
