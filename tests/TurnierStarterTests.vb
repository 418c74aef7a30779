' Tournament data and the starter list go to their files and come back through the program's
' own serializers, as FrmVorbereitung and FrmStarter save them and FrmMain reopens them.
<TestFixture>
Public Class TurnierStarterTests

    <Test>
    Public Sub TurnierUndStarterlisteUeberstehenSpeichernUndLaden()
        Dim Ordner As String = IO.Path.Combine(IO.Path.GetTempPath(), "turniertest")
        IO.Directory.CreateDirectory(Ordner)
        Dim Turnier As New TurnierDaten
        Turnier.MyUeberschrift1 = "Winterturnier" : Turnier.MyVeranstalter = "TSV"
        Turnier.MyDateiKuerzel = "winter" : Turnier.MyStartgeld = "12"
        Turnier.MyAnzahlMannschaften = 14 : Turnier.MyAnzahlBahnen = 7
        Turnier.MyLogoRFileName = "rechts.jpg"
        Turnier.XMLSerialize(IO.Path.Combine(Ordner, "winter.turxml"))
        Dim Gelesen As TurnierDaten = TurnierDaten.XmlDeserialize(IO.Path.Combine(Ordner, "winter.turxml"))
        Assert.That(Gelesen.MyUeberschrift1, [Is].EqualTo("Winterturnier"))
        Assert.That(Gelesen.MyAnzahlMannschaften, [Is].EqualTo(14))
        Assert.That(Gelesen.MyAnzahlBahnen, [Is].EqualTo(7))
        Assert.That(Gelesen.MyLogoRFileName, [Is].EqualTo("rechts.jpg"))

        Dim Liste As New StarterGesamt
        Liste.Add(New StarterDaten(2, "EC Adler", "Nord", "A", "B", "C", "D"))
        Liste.Add(New StarterDaten(1, "SC Eiche", "Süd", "E", "F", "G", "H"))
        Liste.XMLSerialize(IO.Path.Combine(Ordner, "winter.stxml"))
        Dim Starter As StarterGesamt = StarterGesamt.XmlDeserialize(IO.Path.Combine(Ordner, "winter.stxml"))
        Starter.Sortieren(StarterSortierenNach.StartNr)
        Assert.That(Starter.Count, [Is].EqualTo(2))
        Assert.That(Starter(0).Verein, [Is].EqualTo("SC Eiche"))
        Assert.That(Starter(1).Schuetze3, [Is].EqualTo("C"))
        Assert.That(Starter.TeilnehmerChecken("2", "EC Adler"), [Is].True)
    End Sub

    <Test>
    Public Sub DateinameOhneOrdnerUndEndung()
        Dim Pfad As String = IO.Path.Combine(IO.Path.GetTempPath(), "Herbst.Cup.turxml")
        Assert.That(GetPurFilename(Pfad), [Is].EqualTo("Herbst"))
    End Sub
End Class
