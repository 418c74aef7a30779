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

    ' FrmVorbereitung shows a tournament without logos after one with logos: none of them stays.
    <Test>
    Public Sub TurnierOhneLogosBehaeltKeinesDesVorigen()
        LogoFileName = "links.jpg" : ImageLogo = New Bitmap(2, 3)
        LogoRFileName = "rechts.jpg" : ImageLogoR = New Bitmap(2, 2)
        PubTurnier = New TurnierDaten With {.MyDateiKuerzel = "ohne", .MyAnzahlMannschaften = 4, .MyAnzahlBahnen = 2}
        Using Maske As New FrmVorbereitung
            Maske.PictureBoxLogo.Image = ImageLogo : Maske.PictureBoxLogoR.Image = ImageLogoR
            Maske.Show()
            Assert.That({LogoFileName, LogoRFileName}, [Is].EqualTo({Nothing, Nothing}))
            Assert.That({ImageLogo, ImageLogoR, Maske.PictureBoxLogo.Image, Maske.PictureBoxLogoR.Image}, [Is].All.Null)
        End Using
        PubTurnier = New TurnierDaten
    End Sub

    ' FrmStarter's "Neuer Starter" on a full list of a 4-team tournament gives the limit message
    ' instead of an entry dialog, and every team keeps its start number.
    <Test>
    Public Sub VolleStarterlisteNimmtKeineWeitereMannschaft()
        AnzahlMannschaften = 4 : locStarter_Gesamt = New StarterGesamt
        For Nr As Integer = 1 To 4
            locStarter_Gesamt.Add(New StarterDaten(Nr, "Verein " & Nr, "", "", "", "", ""))
        Next
        Using Liste As New FrmStarter
            Liste.Show()
            Assert.That(Geschlossen(Sub() Liste.TsmNeuerStarter.PerformClick()), [Is].EqualTo({"Hinweis! "}))
        End Using
        Assert.That(locStarter_Gesamt.ConvertAll(Function(S) S.StartNr), [Is].EqualTo({1, 2, 3, 4}))
    End Sub

    ' StarterFiltern copies each starter with its own start number.
    <Test>
    Public Sub StarterFilternBehaeltDieStartnummern()
        locStarter_Gesamt = New StarterGesamt From {New StarterDaten(2, "EC Adler", "", "", "", "", ""), New StarterDaten(1, "SC Eiche", "", "", "", "", "")}
        Dim Liste As New Starterliste_Gesamt
        Liste.StarterFiltern("", "")
        Assert.That(Liste.ConvertAll(Function(S) S.StarterNr), [Is].EqualTo({2, 1}))
    End Sub

    <Test>
    Public Sub DateinameOhneOrdnerUndEndung()
        Dim Pfad As String = IO.Path.Combine(IO.Path.GetTempPath(), "Herbst.Cup.turxml")
        Assert.That(GetPurFilename(Pfad), [Is].EqualTo("Herbst"))
    End Sub
End Class
