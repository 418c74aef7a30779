' FrmAuswertung sums the tournament's scores (locBW_Gesamt) per team and ranks them with
' Auswertung_Gesamt.Bubble_Okt22; GetAnzahlSpiele gives the rounds of the title.
<TestFixture>
Public Class AuswertungTests

    Private Shared Function Team(StartNr As Integer, Spiel As Integer, StockA As Integer, StockB As Integer) As Auswertungs_Daten
        Return New Auswertungs_Daten With {.StartNr = StartNr.ToString, .SpielpunkteA = Spiel, .StockpunkteA = StockA, .StockpunkteB = StockB, .StockDifferenz = StockA - StockB}
    End Function

    Private Shared Function Reihenfolge(Liste As Auswertung_Gesamt) As String
        Liste.Bubble_Okt22(AW_SortierenNach.Rang)
        Return String.Join(",", Liste.Select(Function(t) t.StartNr))
    End Function

    <Test>
    Public Sub AuswertenRanktDieSpieleDesTurniers()
        Spielplan = "4auf2" : AnzahlMannschaften = 4 : DateiKuerzel = Nothing
        locStarter_Gesamt = New StarterGesamt
        For i As Integer = 1 To 4
            locStarter_Gesamt.Add(New StarterDaten(i, "SV" & i, "K", "", "", "", ""))
        Next
        locBW_Gesamt = New Bewertung_Gesamt From {
            New BW_Daten(1, 1, 1, 4, 2, 0, 20, 10, 10), New BW_Daten(1, 2, 3, 2, 0, 2, 8, 16, -8),
            New BW_Daten(2, 1, 4, 3, 2, 0, 15, 11, 4), New BW_Daten(2, 2, 2, 1, 2, 0, 14, 12, 2),
            New BW_Daten(3, 1, 4, 2, 2, 0, 13, 9, 4), New BW_Daten(3, 2, 1, 3, 2, 0, 18, 6, 12)}
        Dim Form As New FrmAuswertung
        Form.Show()
        Dim Zeilen As New List(Of String)
        For Each Zeile As System.Windows.Forms.ListViewItem In Form.LvwAuswertungsliste.Items
            Zeilen.Add(String.Join(";", Zeile.SubItems.Cast(Of System.Windows.Forms.ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
        Next
        Form.Close()
        Assert.That(Zeilen, [Is].EqualTo({"1;1;SV1;K;4;2;50;30;20", "2;2;SV2;K;4;2;39;33;6", "3;4;SV4;K;4;2;38;40;-2", "4;3;SV3;K;0;6;25;49;-24"}))
    End Sub

    <Test>
    Public Sub Bubble_Okt22EntscheidetGleichstandStufeFuerStufe()
        locBW_Gesamt = New Bewertung_Gesamt
        ' game points first, then the stock difference
        Assert.That(Reihenfolge(New Auswertung_Gesamt From {Team(1, 2, 30, 30), Team(2, 4, 10, 40), Team(3, 4, 40, 30)}), [Is].EqualTo("3,2,1"))
        ' equal points and difference: the higher own stock points
        Assert.That(Reihenfolge(New Auswertung_Gesamt From {Team(1, 4, 30, 20), Team(2, 4, 50, 40)}), [Is].EqualTo("2,1"))
        ' all equal: the direct game, won by the lower team of the pair
        locBW_Gesamt = New Bewertung_Gesamt From {New BW_Daten(1, 1, 1, 2, 0, 2, 5, 9, -4)}
        Assert.That(Reihenfolge(New Auswertung_Gesamt From {Team(1, 4, 30, 20), Team(2, 4, 30, 20)}), [Is].EqualTo("2,1"))
        ' a pair that never met keeps its order
        locBW_Gesamt = New Bewertung_Gesamt
        Assert.That(Reihenfolge(New Auswertung_Gesamt From {Team(1, 4, 30, 20), Team(2, 4, 30, 20)}), [Is].EqualTo("1,2"))
    End Sub

    ' Sortieren ranks by game points, ties by stock points, and by stock difference, ties by game
    ' points, each the larger first.
    <Test>
    Public Sub SortierenNachSpielpunktenUndStockdifferenz()
        Dim Liste As New Auswertung_Gesamt From {Team(1, 2, 10, 0), Team(2, 4, 20, 30), Team(3, 4, 30, 25)}
        Liste.Sortieren(AW_SortierenNach.SpielpunkteA)
        Assert.That(Liste.Select(Function(t) t.StartNr & "/" & t.Platz), [Is].EqualTo({"3/1", "2/2", "1/3"}))
        Liste.Sortieren(AW_SortierenNach.StockDifferenz)
        Assert.That(Liste.Select(Function(t) t.StartNr), [Is].EqualTo({"1", "3", "2"}))
    End Sub

    <Test>
    Public Sub GetAnzahlSpieleFolgtDenSpielplaenen()
        Assert.That({"4auf2", "5auf2", "8auf3", "10auf5", "10auf4"}.Select(Function(p) GetAnzahlSpiele(p)), [Is].EqualTo({3, 5, 10, 9, 12}))
    End Sub
End Class
