' The job "Bahnkarten": FrmMain prints four lane cards a page, each page starting at the game and
' lane that GetPrintarray gives, for the games of GetSpiegel on every lane.
<TestFixture>
Public Class DruckTests

    <TestCase("8auf4", 4)>
    <TestCase("13auf6", 6)>
    Public Sub GetPrintarrayBeginntJedeSeiteBeiDerNaechstenBahnkarte(Plan As String, Bahnen As Integer)
        Dim SpieleProBahn As Integer = CInt(GetSpiegel(Plan)(0).Substring(2))
        Dim Seiten As Integer = (SpieleProBahn * Bahnen + 3) \ 4
        Dim Spiele = GetPrintarray(Plan, "a"), Bahn = GetPrintarray(Plan, "b")
        For Seite As Integer = 0 To Seiten - 1
            Assert.That({Spiele(Seite), Bahn(Seite)}, [Is].EqualTo({Seite * 4 \ Bahnen + 1, Seite * 4 Mod Bahnen + 1}), "Seite " & (Seite + 1))
        Next
    End Sub
End Class
