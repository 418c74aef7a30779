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

    ' A 4-team tournament with its full starter list.
    Private Shared Sub VierMannschaften()
        AnzahlMannschaften = 4 : locStarter_Gesamt = New StarterGesamt
        For Nr As Integer = 1 To 4
            locStarter_Gesamt.Add(New StarterDaten(Nr, "Verein " & Nr, "", "", "", "", ""))
        Next
    End Sub

    ' FrmStarter's "Neuer Starter" on a full list of a 4-team tournament gives the limit message
    ' instead of an entry dialog, and every team keeps its start number.
    <Test>
    Public Sub VolleStarterlisteNimmtKeineWeitereMannschaft()
        VierMannschaften()
        Using Liste As New FrmStarter
            Liste.Show()
            Assert.That(Geschlossen(Sub() Liste.TsmNeuerStarter.PerformClick()), [Is].EqualTo({"Hinweis! "}))
        End Using
        Assert.That(locStarter_Gesamt.ConvertAll(Function(S) S.StartNr), [Is].EqualTo({1, 2, 3, 4}))
    End Sub

    ' The starter dialog takes only start numbers from 1 to the team count: a new starter with 9
    ' or 0 of 4 can't be confirmed, and a stored 16 is shown and refused instead of throwing.
    <Test>
    Public Sub StartnummerAusserhalbDerMannschaftenWirdNichtUebernommen()
        AnzahlMannschaften = 4
        For Each Nr In {"9", "0"}
            Dim Maske As New frmStarterbearbeiten
            Dim Neu As StarterDaten = Nothing
            AddHandler Maske.Shown, Sub()
                                        Maske.txtVerein.Text = "EC Adler"
                                        Maske.cmbStartnr.Text = Nr
                                        Maske.btnNeuerStarter.PerformClick()
                                        If Maske.DialogResult = DialogResult.None Then Maske.btn_Cancel.PerformClick()
                                    End Sub
            Geschlossen(Sub() Neu = Maske.NeuerStarter(), Maske)
            Assert.That(Neu.StartNr, [Is].EqualTo(100), "Startnummer " & Nr)
        Next
        Dim Alt As New StarterDaten(16, "SC Eiche", "", "", "", "", "")
        Dim Bearbeitet As StarterDaten = Nothing
        Dim Dialog As New frmStarterbearbeiten
        AddHandler Dialog.Shown, Sub() Dialog.btn_Cancel.PerformClick()
        Assert.That(Geschlossen(Sub() Bearbeitet = Dialog.Bearbeiten(Alt), Dialog), [Is].EqualTo({"Eingabefehler durch: 16"}))
        Assert.That(Bearbeitet.StartNr, [Is].EqualTo(16))
    End Sub

    ' FrmStarter's list taking the focus from another control with a team selected opens no edit
    ' dialog.
    <Test>
    Public Sub ListeImFokusOeffnetKeinenDialog()
        VierMannschaften()
        Using Liste As New FrmStarter
            Liste.Show()
            Dim Vorher As New TextBox
            Liste.Controls.Add(Vorher)
            Liste.LvwStarter.Items(0).Selected = True
            Assert.That(Geschlossen(Sub()
                                        Vorher.Focus()
                                        Liste.LvwStarter.Focus()
                                    End Sub), [Is].Empty)
        End Using
    End Sub

    ' StarterFiltern copies each starter with its own start number.
    <Test>
    Public Sub StarterFilternBehaeltDieStartnummern()
        locStarter_Gesamt = New StarterGesamt From {New StarterDaten(2, "EC Adler", "", "", "", "", ""), New StarterDaten(1, "SC Eiche", "", "", "", "", "")}
        Dim Liste As New Starterliste_Gesamt
        Liste.StarterFiltern("", "")
        Assert.That(Liste.ConvertAll(Function(S) S.StarterNr), [Is].EqualTo({2, 1}))
    End Sub

    ' Choosing a tournament that has no starter or score file in FrmMain turns evaluation and the
    ' result print off, as its empty score set has nothing to rank.
    <Test>
    Public Sub TurnierOhneDateienSchaltetAuswertungAus()
        Dim Ordner As String = IO.Path.Combine(IO.Path.GetTempPath(), "ohnedateien")
        IO.Directory.CreateDirectory(Ordner)
        Data_file_path = Ordner & IO.Path.DirectorySeparatorChar
        DataChanged = False
        PubTurnier = New TurnierDaten With {.MyDateiKuerzel = "leer", .MyAnzahlMannschaften = 4, .MyAnzahlBahnen = 2}
        Dim Maske = Stockturnier.My.MyProject.Forms.FrmVorbereitung
        AddHandler Maske.Shown, Sub() Maske.BtnOK.PerformClick()
        Using Haupt As New FrmMain
            Haupt.Show()
            Haupt.TsmAuswerten.Enabled = True : Haupt.TmErgebnisseDrucken.Enabled = True
            Haupt.TsmTurnier.PerformClick()
            Assert.That({Haupt.TsmAuswerten.Enabled, Haupt.TmErgebnisseDrucken.Enabled}, [Is].EqualTo({False, False}))
        End Using
        PubTurnier = New TurnierDaten
    End Sub

    <Test>
    Public Sub DateinameOhneOrdnerUndEndung()
        Dim Pfad As String = IO.Path.Combine(IO.Path.GetTempPath(), "Herbst.Cup.turxml")
        Assert.That(GetPurFilename(Pfad), [Is].EqualTo("Herbst"))
    End Sub
End Class
