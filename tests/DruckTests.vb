' FrmMain hands each print dialog its content (ClassStartL, ClassQPrint, ClassKehrPrint,
' ClassBahnPrint) and the dialog draws the page from it and from the tournament's globals, which
' FrmVorbereitung sets from its boxes.
<TestFixture>
Public Class DruckTests

    ' A tournament of 5 teams on 2 lanes, entered in FrmVorbereitung's boxes in a new run.
    Private Shared Sub TurnierAnlegen()
        Veranstalter = Nothing : Ueberschrift2 = Nothing : Rechenbuero = Nothing
        Using Maske As New FrmVorbereitung
            Maske.TxtVeranstalter.Text = "TSV Nord"
            Maske.txtUeber1.Text = "Fruehjahrscup" : Maske.txtUeber2.Text = "Halle A"
            Maske.TxtRechenbuero.Text = "Bauer"
            Maske.ListMannschaften.SelectedIndex = 3
        End Using
        locStarter_Gesamt = New StarterGesamt
        For Nr As Integer = 1 To 5
            locStarter_Gesamt.Add(New StarterDaten(Nr, "Verein " & Nr, "", "", "", "", ""))
        Next
    End Sub

    ' Shows the dialog as FrmMain does, renders the page of its preview and closes it; no other
    ' window (message box, status dialog) may come up meanwhile.
    Private Shared Function Vorschau(Dialog As Form, Steuerung As PrintPreviewControl, Zeigen As Func(Of DialogResult)) As Bitmap
        Dim Seite As Bitmap = Nothing, Fehler As Exception = Nothing
        AddHandler Dialog.Shown, Sub()
                                     Dim Seiten As New PreviewPrintController
                                     Steuerung.Document.PrintController = Seiten
                                     Try
                                         Steuerung.Document.Print()
                                         Seite = Seiten.GetPreviewPageInfo()(0).Image
                                     Catch ex As Exception
                                         Fehler = ex
                                     End Try
                                     Dialog.DialogResult = DialogResult.Cancel
                                 End Sub
        Dim Meldungen = Geschlossen(Sub() Zeigen(), Dialog)
        If Fehler IsNot Nothing Then Throw Fehler
        Assert.That(Meldungen, [Is].Empty)
        Return Seite
    End Function

    ' Counts the bands of rows that hold at least Breite pixels of the colour.
    Private Shared Function Streifen(Seite As Bitmap, Farbe As Color, Optional Breite As Integer = 20) As Integer
        Dim Anzahl As Integer, Vorher As Boolean
        For y As Integer = 0 To Seite.Height - 1
            Dim Treffer As Integer = 0
            For x As Integer = 0 To Seite.Width - 1
                If Seite.GetPixel(x, y).ToArgb() = Farbe.ToArgb() Then Treffer += 1
            Next
            If Treffer >= Breite And Not Vorher Then Anzahl += 1
            Vorher = Treffer >= Breite
        Next
        Return Anzahl
    End Function

    <Test>
    Public Sub StartlisteZeigtTurnierkopfUndJedeMannschaft()
        TurnierAnlegen()
        Dim Inhalt As New ClassStartL
        Dim Dialog As New FrmDruckeStartlisteNeu
        Vorschau(Dialog, Dialog.PrintPreviewControl1, Function() Dialog.DialogDarstellen(Inhalt))
        Assert.That({Inhalt.Veranstalter, Inhalt.Ueberschrift2, Inhalt.Rechenbuero}, [Is].EqualTo({"TSV Nord", "Halle A", "Bauer"}))
        Assert.That(Inhalt.Liste, [Is].EqualTo("5     Verein 5"), "die letzte gedruckte Zeile")
    End Sub

    ' The first of two pages: three receipts, each under the organiser's name and above its red cut line.
    <Test>
    Public Sub QuittungenZeigenVeranstalterUndSeitenzahl()
        TurnierAnlegen()
        Dim Dialog As New FrmQuittungen
        Dim Seite = Vorschau(Dialog, Dialog.PrintPreviewControl1, Function() Dialog.DialogDarstellen(New ClassQPrint With {.Print_von_StartNr = 1, .Print_bis_StartNr = 3, .Print_Seite = 1}))
        Assert.That({Dialog.lBl_aktSeite.Text, Dialog.lbl_Seitenzahl.Text}, [Is].EqualTo({"1", "2"}))
        Assert.That(Streifen(Seite, Color.Red), [Is].EqualTo(3))
        Dim Zelle = Dialog.myGridSize
        Dim Kopf = Seite.Clone(New Rectangle(3 * Zelle.Width, 2 * Zelle.Height + 3, 12 * Zelle.Width, 2 * Zelle.Height - 6), Seite.PixelFormat)
        Assert.That(Streifen(Kopf, Color.Black, 1), [Is].GreaterThan(0), "Veranstalter")
    End Sub

    ' The last page of 3 cards a page: the cards of teams 4 and 5, each with its one bye greyed.
    <Test>
    Public Sub KehrkartenEnthaltenJedeMannschaftMitAussetzer()
        TurnierAnlegen()
        Dim Dialog As New FrmKehrkarten
        Dim Seite = Vorschau(Dialog, Dialog.PrintPreviewControl1, Function() Dialog.DialogDarstellen(New ClassKehrPrint With {.PrintKKProSeite = 3, .PrintPageNr = 2, .PrintFromStartNr = 4}))
        Assert.That(Streifen(Seite, Color.Red), [Is].EqualTo(2))
        Assert.That(Streifen(Seite, Color.LightGray, 100), [Is].EqualTo(2))
    End Sub

    ' FrmMain prints four lane cards a page, each page starting at the game and lane that
    ' GetPrintarray gives, for the games of GetSpiegel on every lane.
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
