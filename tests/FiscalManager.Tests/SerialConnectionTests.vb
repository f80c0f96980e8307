Imports Fiscal_Manager

Public Class SerialConnectionTests

    ''' <summary>
    ''' 'A' (41) xor 'B' (42) gives 03, a lone 'Z' gives 5A, and an empty body gives 00.
    ''' </summary>
    <Theory>
    <InlineData("AB", "03")>
    <InlineData("Z", "5A")>
    <InlineData("", "00")>
    Public Sub ChecksumXorsTheBodyIntoTwoHexDigits(body As String, expected As String)
        Assert.Equal(expected, New SerialConnection().Checksum(body))
    End Sub

End Class
