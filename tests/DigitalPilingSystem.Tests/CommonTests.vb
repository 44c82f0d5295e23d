' Tests of the program's own general code: modCsv, mdlEncryption.
Public Class CommonTests

    <Fact>
    Public Sub WriteDictionaryToCsv_WritesKeysThenValuesQuotingCommasAndQuotes()
        Dim strFile As String = Path.GetTempFileName()
        Dim dic As New Dictionary(Of String, String)
        dic.Add("P-001", "plain")
        dic.Add("P,002", "say ""hi""")
        modCsv.WriteDictionaryToCsv(dic, strFile)
        Dim astrLines() As String = File.ReadAllLines(strFile)
        File.Delete(strFile)
        ' Expected: the keys form the first line and the values the second, and a field holding a
        ' comma or a quote is wrapped in quotes with each inner quote doubled, so say "hi" is
        ' written as "say ""hi""".
        Assert.Equal({"P-001,""P,002""", "plain,""say """"hi"""""""}, astrLines)
    End Sub

    <Fact>
    Public Sub DESEncryptString_RoundTrips()
        Dim strSecret As String = mdlEncryption.DESEncryptString("Pile 42 / admin")
        Assert.NotEqual("Pile 42 / admin", strSecret)
        Assert.Equal("Pile 42 / admin", mdlEncryption.DESDecryptString(strSecret))
    End Sub

End Class
