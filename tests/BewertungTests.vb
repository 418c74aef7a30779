' Score entry: FrmBewertungBearbeiten turns stock points into game points, Bewertung_Gesamt saves
' and loads the .bwxml, and the pairing tables of Globales give each pair of teams one game.
<TestFixture>
Public Class BewertungTests

    ' Fills the shared state that the edit form reads: plan, counts, starters, no scores yet.
    Private Sub TurnierVorbereiten(Plan As String)
        Spielplan = Plan
        AnzahlMannschaften = CInt(Plan.Substring(0, Plan.IndexOf("auf")))
        AnzahlBahnen = CInt(Plan.Substring(Plan.IndexOf("auf") + 3))
        locStarter_Gesamt = New StarterGesamt
        For Nr As Integer = 1 To AnzahlMannschaften
            locStarter_Gesamt.Add(New StarterDaten(Nr, "Verein " & Nr, "", "", "", "", ""))
        Next
        locBW_Gesamt = New Bewertung_Gesamt
    End Sub

    ' Opens the edit form for the record and presses its OK button once the dialog is shown; the
    ' titles of the messages it shows meanwhile go into Meldungen.
    Private Function Bearbeitet(Bewertung As BW_Daten, Optional Pruefen As Action(Of FrmBewertungBearbeiten) = Nothing, Optional Meldungen As List(Of String) = Nothing) As BW_Daten
        Dim Maske As New FrmBewertungBearbeiten
        AddHandler Maske.Shown, Sub()
                                    If Pruefen IsNot Nothing Then Pruefen(Maske)
                                    Maske.btnOK.PerformClick()
                                End Sub
        Dim Ergebnis As BW_Daten = Nothing
        Dim Titel = Geschlossen(Sub() Ergebnis = Maske.Bearbeiten(Bewertung), Maske)
        If Meldungen IsNot Nothing Then Meldungen.AddRange(Titel)
        Return Ergebnis
    End Function

    ' Types the stock points of both sides into the edit form and leaves the boxes.
    Private Shared Function Stockpunkte(Links As String, Rechts As String) As Action(Of FrmBewertungBearbeiten)
        Return Sub(Maske)
                   Maske.TxtStockPunkteLinks.Text = Links
                   Verlassen(Maske, Maske.TxtStockPunkteLinks)
                   Maske.TxtStockPunkteRechts.Text = Rechts
                   Verlassen(Maske, Maske.TxtStockPunkteRechts)
               End Sub
    End Function

    <Test>
    Public Sub SiegRemisNiederlageWerdenGespeichertUndGeladen()
        TurnierVorbereiten("4auf2")
        Dim Sieg = Bearbeitet(New BW_Daten(1, 1, 1, 4, 1, 1, 0, 0, 0), Stockpunkte("12", "9"))
        Dim Remis = Bearbeitet(New BW_Daten(1, 2, 3, 2, 2, 0, 9, 1, 0), Stockpunkte("10", "10"))
        Dim Niederlage = Bearbeitet(New BW_Daten(2, 1, 4, 3, 1, 1, 0, 0, 0), Stockpunkte("5", "12"))
        Assert.That({Sieg.SpielPunkteLinks, Sieg.SpielPunkteRechts}, [Is].EqualTo({2, 0}))
        Assert.That({Remis.SpielPunkteLinks, Remis.SpielPunkteRechts}, [Is].EqualTo({1, 1}))
        Assert.That({Niederlage.SpielPunkteLinks, Niederlage.SpielPunkteRechts}, [Is].EqualTo({0, 2}))

        Dim Gesamt As New Bewertung_Gesamt From {Sieg, Remis, Niederlage}
        Dim Datei As String = IO.Path.Combine(IO.Path.GetTempPath(), "BewertungTests.bwxml")
        Gesamt.XMLSerialize(Datei)
        Dim Geladen = Bewertung_Gesamt.XmlDeserialize(Datei)
        IO.File.Delete(Datei)
        Assert.That(Geladen.Count, [Is].EqualTo(3))
        Assert.That(Geladen(2).StartNrLinks, [Is].EqualTo(4))
        Assert.That(Geladen(2).StockPunkteRechts, [Is].EqualTo(12))
        Assert.That(Geladen(2).SpielPunkteRechts, [Is].EqualTo(2))
    End Sub

    ' Leaving a box moves the focus to the game box, as a click elsewhere does.
    Private Shared Sub Verlassen(Maske As FrmBewertungBearbeiten, Box As Control)
        Maske.ActiveControl = Box
        Maske.ActiveControl = Maske.cmBSpielnr
    End Sub

    ' A stored result whose game points carry a game penalty keeps them when it is confirmed.
    <Test>
    Public Sub BearbeitenBehaeltDieSpielstrafe()
        TurnierVorbereiten("4auf2")
        Dim Strafe = Bearbeitet(New BW_Daten(1, 1, 1, 4, -1, 0, 12, 9, 3))
        Assert.That({Strafe.SpielPunkteLinks, Strafe.SpielPunkteRechts}, [Is].EqualTo({-1, 0}))
    End Sub

    ' A game and lane that is already scored can't be saved again from the new-entry dialog, also
    ' after a points box is left.
    <Test>
    Public Sub NeueBewertungSpeichertKeineBestehende()
        TurnierVorbereiten("4auf2")
        locBW_Gesamt.Add(New BW_Daten(1, 1, 1, 4, 2, 0, 12, 9, 3))
        Dim Maske As New FrmBewertungBearbeiten
        Dim Speichern As Boolean = True
        AddHandler Maske.Shown, Sub()
                                    Maske.cmBSpielnr.SelectedIndex = 0
                                    Maske.cmbBahnNr.SelectedIndex = 0
                                    Verlassen(Maske, Maske.TxtStockPunkteLinks)
                                    Speichern = Maske.btnOK.Enabled
                                    Maske.btn_Cancel.PerformClick()
                                End Sub
        Maske.NeueBewertungen()
        Assert.That(Speichern, [Is].False)
    End Sub

    ' Text that is no number in a game-penalty box, or in a stock box over the limit with a
    ' penalty, gives the digits message when the box is left; the corrected result is saved.
    <Test>
    Public Sub KeineZifferMeldetNurZiffern()
        TurnierVorbereiten("4auf2")
        Dim Meldungen As New List(Of String)
        Dim Links = Bearbeitet(New BW_Daten(1, 1, 1, 4, 2, 0, 12, 9, 3),
                               Sub(Maske)
                                   Maske.TxtSpielstrafenLinks.Text = "x"
                                   Verlassen(Maske, Maske.TxtSpielstrafenLinks)
                               End Sub, Meldungen)
        Dim Rechts = Bearbeitet(New BW_Daten(1, 2, 3, 2, 1, 1, 0, 0, 0),
                                Sub(Maske)
                                    Maske.TxtStockPunkteRechts.Text = "30x"
                                    Maske.TxtStrafPunkteRechts.Text = "1"
                                    Verlassen(Maske, Maske.TxtStrafPunkteRechts)
                                    Maske.TxtStockPunkteRechts.Text = "10"
                                    Verlassen(Maske, Maske.TxtStockPunkteRechts)
                                End Sub, Meldungen)
        Assert.That(Meldungen, [Is].EqualTo({"nur Ziffern erlaubt!", "nur Ziffern erlaubt!"}))
        Assert.That({Links.SpielPunkteLinks, Rechts.StockPunkteRechts}, [Is].EqualTo({2, 9}))
    End Sub

    ' Column 8 of the score list (StockDifferenz) sorts by the enum value at that position.
    <Test>
    Public Sub Spalte8SortiertNachStockdifferenz()
        Dim Gesamt As New Bewertung_Gesamt From {
            New BW_Daten(1, 1, 1, 2, 2, 0, 12, 2, 10),
            New BW_Daten(1, 2, 3, 4, 0, 2, 3, 8, -5),
            New BW_Daten(2, 1, 2, 3, 1, 1, 6, 6, 0)}
        Gesamt.Sortieren(CType(8, BW_SortierenNach))
        Assert.That(Gesamt.ConvertAll(Function(B) B.StockDifferenz), [Is].EqualTo({-5, 0, 10}))
    End Sub

    ' The edit form offers every game and lane of the plan, also for 10 and more teams, and finds
    ' the teams sitting out game 1 in its pairing table, also for 8auf3 and 15auf7.
    <TestCase("10auf4", 12, 4, "Aussetzer hat Mannschaft 5 und 6")>
    <TestCase("15auf7", 15, 7, "Aussetzer hat Mannschaft 15")>
    <TestCase("8auf3", 10, 3, "Aussetzer hat Mannschaft 4 und 5")>
    Public Sub BearbeitenBietetSpieleUndBahnenDesSpielplans(Plan As String, Spiele As Integer, Bahnen As Integer, Aussetzer As String)
        TurnierVorbereiten(Plan)
        Dim Angebot As Integer() = Nothing
        Dim Rechts As String = Nothing
        Bearbeitet(New BW_Daten(1, 1, 1, 0, 0, 0, 7, 7, 0),
                   Sub(Maske)
                       Angebot = {Maske.cmBSpielnr.Items.Count, Maske.cmbBahnNr.Items.Count}
                       Rechts = Maske.LblAussetzer.Text
                   End Sub)
        Assert.That(Angebot, [Is].EqualTo({Spiele, Bahnen}))
        Assert.That(Rechts, [Is].EqualTo(Aussetzer))
    End Sub

    ' Each pair of teams meets once, no team plays twice in a game, and where a table names the
    ' teams sitting out, it names exactly those that do not play.
    <Test>
    Public Sub SpiegelPaarenJedeMannschaftEinmalMitJederAnderen()
        For Each Plan In {"3auf1", "4auf2", "5auf2", "6auf3", "7auf3", "8auf3", "8auf4", "9auf4", "10auf4",
                          "10auf5", "11auf5", "12auf6", "13auf6", "14auf7", "15auf7"}
            Dim Tabelle = GetSpiegel(Plan)
            Dim Teams = CInt(Plan.Substring(0, Plan.IndexOf("auf")))
            Dim Bahnen = CInt(Plan.Substring(Plan.IndexOf("auf") + 3))
            Dim Breite = If(Plan = "8auf3", 7, If(Plan = "10auf4", 5, 4))
            Dim Paare As New HashSet(Of String)
            For Spiel As Integer = 0 To CInt(Tabelle(0).Substring(2)) - 1
                Dim Spielen As New List(Of Integer)
                Dim Aussetzer As New SortedSet(Of Integer)
                For Bahn As Integer = 0 To Bahnen - 1
                    Dim i = (Spiel * Bahnen + Bahn) * Breite
                    For Feld As Integer = i + 3 To i + Breite - 1
                        If IsNumeric(Tabelle(Feld)) AndAlso Tabelle(Feld) <> "0" Then Aussetzer.Add(CInt(Tabelle(Feld)))
                    Next
                    If Not IsNumeric(Tabelle(i + 1)) Then Continue For
                    Dim A = CInt(Tabelle(i + 1)), B = CInt(Tabelle(i + 2))
                    Assert.That({A, B}, [Is].All.InRange(1, Teams), Plan & " " & Tabelle(i))
                    Assert.That(A = B Or Spielen.Contains(A) Or Spielen.Contains(B), [Is].False, Plan & " " & Tabelle(i))
                    Spielen.AddRange({A, B})
                    Assert.That(Paare.Add(Math.Min(A, B) & "-" & Math.Max(A, B)), [Is].True, Plan & " " & Tabelle(i))
                Next
                If Aussetzer.Count > 0 Then
                    For Team As Integer = 1 To Teams
                        Assert.That(Aussetzer.Contains(Team), [Is].Not.EqualTo(Spielen.Contains(Team)), Plan & " Spiel " & (Spiel + 1) & " Team " & Team)
                    Next
                End If
            Next
            Assert.That(Paare.Count, [Is].EqualTo(Teams * (Teams - 1) \ 2), Plan)
        Next
    End Sub
End Class
