' Builds and shows the standings of the loaded tournament. On load, one Auswertungs_Daten record
' per start number is summed from the tournament's scores in locBW_Gesamt and stored in
' locAuswertungsListe_Gesamt. Bubble_Okt22 sorts that collection by rank, and ElementeDarstellen
' redraws it into the ListView. Column clicks re-sort the collection and redraw it in the same
' way. Printing and CSV export read the ListView rows rather than the collection, so both follow
' the order currently on screen. Vorbereitungen must create the nine columns before any rows are
' added, because ElementInAuswertungsListe adds subitems in exactly that column order.
Imports System.Drawing.Printing
Imports System.IO

Public Class FrmAuswertung

    Private WithEvents MyPrintDocument As New PrintDocument
    Private ReadOnly MyInhalt As ClassErgPrintSeite
    ''' <summary>
    ''' Fresh default page settings, assigned to PrintDocument1 each time printing starts.
    ''' </summary>
    Private ReadOnly PrintPageSettings As New Printing.PageSettings
    ''' <summary>
    ''' Target character width per ListView column index for the fixed-width print text; printing
    ''' reads indexes 0 to 8 for the nine columns.
    ''' </summary>
    Private ReadOnly PrintTabArray() As Integer = {6, 6, 24, 7, 8, 8, 8, 8, 8, 8}
    ''' <summary>
    ''' Working set of standings records; ElementeDarstellen refills the ListView from this
    ''' collection in its current order.
    ''' </summary>
    Private ReadOnly locAuswertungsListe_Gesamt As New Auswertung_Gesamt

    Protected Overrides Sub OnLoad(e As EventArgs)
        Try

            ' Provisional title; it is replaced by the round-based title below whenever
            ' DateiKuerzel is not empty.
            Me.Text = "Ausswertungen    für " & DateiKuerzel

            If Spielplan = "2auf1" Then
                txtKommentar1.Text = "Modus: best of five"
            Else
                txtKommentar1.Text = ""
            End If
            Dim AnzahlSpiele As Integer
            AnzahlSpiele = GetAnzahlSpiele(Spielplan)
            ' Comparing a String with Nothing treats Nothing as an empty string, so this branch
            ' runs only for a non-empty DateiKuerzel.
            If DateiKuerzel <> Nothing Then
                ' With 5 games in the schedule and a highest recorded game of 3, the title reads
                ' "Spielstand nach Spielrunde 3". Once game 5 is recorded, it reads "Endstand nach
                ' Spielrunde 5".
                If GetHSpielNr() < AnzahlSpiele Then
                    Me.Text = "Spielstand nach Spielrunde " & GetHSpielNr.ToString
                Else
                    Text = "Endstand nach Spielrunde " & AnzahlSpiele.ToString
                End If
            End If

            ' Raises the Load event only after the title has been set.
            MyBase.OnLoad(e)
            Call Vorbereitungen()
            locAuswertungsListe_Gesamt.Clear()
            LvwAuswertungsliste.BeginUpdate()
            LvwAuswertungsliste.Items.Clear()

            'Leerliste initialisieren
            Dim objItem As ColumnHeader
            For Each objItem In LvwAuswertungsliste.Columns
                objItem.Width = -2
            Next
            ' One record per start number from 1 to AnzahlMannschaften; each record's place starts
            ' out equal to its start number.
            For I As Integer = 1 To AnzahlMannschaften
                Call AuswertungInListe(I)
            Next
            ' Height grows by 13 pixels per team, plus room for ten rows; for 12 teams the list is
            ' (10+12)*13 = 286 and the form is 486 high.
            LvwAuswertungsliste.Height = (10 + AnzahlMannschaften) * 13
            Me.Height = 200 + LvwAuswertungsliste.Height
            Me.Width = 80 + LvwAuswertungsliste.Width
            ' Ranks by game points, then difference, then own stock points, then head-to-head,
            ' before the first full display.
            locAuswertungsListe_Gesamt.Bubble_Okt22(AW_SortierenNach.Rang)
            tssl1.Text = "Sortiert nach: 1.Spielpunkten, 2.Differenz, 3.Stockpunkten, 4.direkter Vergleich"
            ElementeDarstellen()
            LvwAuswertungsliste.EndUpdate()
            If LogoFileName <> Nothing Then
                ' The logo is drawn 65 pixels wide and keeps its aspect ratio: a 200x100 image
                ' gives a ratio of 0.5, and CInt(32.5) rounds half to even, giving a height of 32.
                Dim imageBreite As Integer = ImageLogo.Width
                Dim imageHoehe As Integer = ImageLogo.Height
                PictureBoxLogo.Width = 65
                Dim Verhaeltnis As Double = imageHoehe / imageBreite
                PictureBoxLogo.Height = CInt(PictureBoxLogo.Width * Verhaeltnis)
                PictureBoxLogo.SizeMode = PictureBoxSizeMode.StretchImage
                PictureBoxLogo.Image = ImageLogo
            End If

        Catch ex As Exception
            ' Any failure during loading shows this message with the exception text as its title,
            ' then closes the form.
            MsgBox("keine Veranstaltung geladen?", MsgBoxStyle.Critical, ex.Message)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the highest SpielNr found in locBW_Gesamt, or 0 when that collection is empty.
    ''' </summary>
    Public Function GetHSpielNr() As Integer
        Try
            Dim HSpielNr As Integer = 0
            For Each x As BW_Daten In locBW_Gesamt
                If x.SpielNr > HSpielNr Then HSpielNr = x.SpielNr
            Next
            GetHSpielNr = HSpielNr
        Catch ex As Exception
            ' After the message the function returns the default 0, because its result was never
            ' assigned.
            MsgBox("keine Spiele gefunden", MsgBoxStyle.OkOnly, "Fehler")
        End Try
    End Function

    Private Sub AuswertungInListe(ByVal I As Integer)
        Dim Element As New Auswertungs_Daten
        Element.Platz = I.ToString                          'Platznummer
        Element.StartNr = I.ToString
        Element.Verein = GetVerein4StarterNr(I.ToString)    'Name des SV
        Element.Kreis = GetKreiStarterNr(I.ToString)        'Kreisname
        ' Sums over every game of start number I, as left or as right starter, own values in A.
        For Each BW As BW_Daten In locBW_Gesamt
            If BW.StartNrLinks = I Then
                Element.SpielpunkteA += BW.SpielPunkteLinks : Element.SpielpunkteB += BW.SpielPunkteRechts
                Element.StockpunkteA += BW.StockPunkteLinks : Element.StockpunkteB += BW.StockPunkteRechts
            ElseIf BW.StartNrRechts = I Then
                Element.SpielpunkteA += BW.SpielPunkteRechts : Element.SpielpunkteB += BW.SpielPunkteLinks
                Element.StockpunkteA += BW.StockPunkteRechts : Element.StockpunkteB += BW.StockPunkteLinks
            End If
        Next
        ' Example: 40 own stock points against 25 gives a difference of 15; a negative value means
        ' more points were conceded than scored.
        Element.StockDifferenz = Element.StockpunkteA - Element.StockpunkteB
        locAuswertungsListe_Gesamt.Add(Element)
        ' Redraws the whole list after each added record, so the ListView always mirrors the
        ' collection.
        ElementeDarstellen()
    End Sub

    Private Sub LvwAuswertungsliste_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles LvwAuswertungsliste.ColumnClick
        ' The clicked column index is used as the sort key; column 8 holds the difference, whose
        ' enum value is 9.
        Dim Spalte As AW_SortierenNach = CType(e.Column, AW_SortierenNach)
        If Spalte = AW_SortierenNach.Stockquote Then Spalte = AW_SortierenNach.StockDifferenz
        locAuswertungsListe_Gesamt.Bubble_Okt22(Spalte)
        ElementeDarstellen()
        ' Columns 1, 2, 4, 6 and 8 report a sort, while 3, 5 and 7 (district and the opponent
        ' values) report that the sort is unsupported. The status text is only chosen after
        ' Bubble_Okt22 has already run.
        If Spalte = AW_SortierenNach.StartNr OrElse Spalte = AW_SortierenNach.Verein OrElse Spalte = AW_SortierenNach.SpielpunkteA OrElse Spalte = AW_SortierenNach.StockpunkteA OrElse Spalte = AW_SortierenNach.StockDifferenz Then
            tssl1.Text = "Sortiert nach " & Spalte.ToString
        ElseIf Spalte = AW_SortierenNach.Kreis OrElse Spalte = AW_SortierenNach.SpielpunkteB OrElse Spalte = AW_SortierenNach.StockpunkteB Then
            tssl1.Text = "Sortieren nach " & Spalte.ToString & " wird nicht unterstützt."
        Else
            tssl1.Text = "Sortiert nach Rang = 1. Spielpunkte; 2. Differenz Stockpunkte; 3. eigene Stockpunkte;4. direkter Vergleich"
        End If
    End Sub

    Private Function StartnrNeu(ByVal Startnr As Integer) As Boolean
        Dim locItem As ListViewItem() = LvwAuswertungsliste.Items.Find(Startnr.ToString, False)

    End Function

    Public Sub ElementInAuswertungsListe(ByVal Element As Auswertungs_Daten)
        ' Records without a place are shown as place 1.
        If Element.Platz = Nothing Then Element.Platz = "1"
        Dim neuerListeneintrag As New ListViewItem(Element.Platz.ToString)
        Dim Eigenschaft As ListViewItem.ListViewSubItemCollection = neuerListeneintrag.SubItems
        neuerListeneintrag.BackColor = Color.AntiqueWhite
        Eigenschaft.Add(Element.StartNr.ToString)
        Eigenschaft.Add(Element.Verein)
        Eigenschaft.Add(Element.Kreis)
        Eigenschaft.Add(Element.SpielpunkteA.ToString)
        Eigenschaft.Add(Element.SpielpunkteB.ToString)
        Eigenschaft.Add(Element.StockpunkteA.ToString)
        Eigenschaft.Add(Element.StockpunkteB.ToString)
        Eigenschaft.Add(Element.StockDifferenz.ToString)
        ' Keeps the source record on the row so the row can be traced back to its data.
        neuerListeneintrag.Tag = Element
        LvwAuswertungsliste.Items.Add(neuerListeneintrag)
    End Sub

    ''' <summary>
    ''' Defines the nine columns whose order every other method relies on: place, start number,
    ''' club, district, game points own/opponent, stock points own/opponent, and difference.
    ''' </summary>
    Public Sub Vorbereitungen()
        With LvwAuswertungsliste
            .GridLines = True
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(My.Resources.Spalte_Platz, -2)
                .Add(My.Resources.Spalte_StartnrLinks, -2)
                .Add(My.Resources.Spalte_Verein, -2)
                .Add(My.Resources.Spalte_Kreis, -2)
                ' The own value of each pair is right-aligned so it sits next to the opponent
                ' value in the column that follows.
                .Add(My.Resources.Spalte_SpielpunkteLinks, -2, HorizontalAlignment.Right)
                .Add(My.Resources.Spalte_SpielpunkteRechts, -2)
                .Add(My.Resources.Spalte_StockpunkteLinks, -2, HorizontalAlignment.Right)
                .Add(My.Resources.Spalte_StockpunkteRechts, -2)
                .Add(My.Resources.Spalte_StockDifferenz, -2)
            End With

            'Spaltenbreite an Überschrift anpassen
            Dim objItem As ColumnHeader
            For Each objItem In LvwAuswertungsliste.Columns
                objItem.Width = -2
            Next
        End With
    End Sub

    Private Sub BtnEnde2_Click(sender As Object, e As EventArgs) Handles btnEnde2.Click
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Clears the ListView and rebuilds it from locAuswertungsListe_Gesamt, so any sort appears
    ''' only after this call.
    ''' </summary>
    Public Sub ElementeDarstellen()
        LvwAuswertungsliste.BeginUpdate()
        LvwAuswertungsliste.Items.Clear()
        locAuswertungsListe_Gesamt.ForEach(Sub(o) Call ElementInAuswertungsListe(o))

        'Spaltenbreite an Überschrift anpassen
        Dim objItem As ColumnHeader
        For Each objItem In LvwAuswertungsliste.Columns
            objItem.Width = -2
        Next

        LvwAuswertungsliste.EndUpdate()
    End Sub

    ''' <summary>
    ''' Builds the printable page as fixed-width text and hands it to FrmListendruck. Header data
    ''' comes from the event fields, and the three comment boxes are printed as typed.
    ''' </summary>
    Private Sub BtnDruck_Click(sender As Object, e As EventArgs) Handles btnDrucken.Click
        Try
            Dim locZeile As String
            PrintDocument1.DefaultPageSettings = PrintPageSettings

            'Liste mit Kopfdaten schreiben:
            Dim locDatensatz As New ClassErgPrintSeite With {
                .Veranstalter = Veranstalter,
                .Ueberschrift1 = Ueberschrift1,
                .Ueberschrift2 = Ueberschrift2,
                .Ueberschrift3 = Ueberschrift3,
                .Ueberschrift4 = Ueberschrift4,
                .Kommentar1 = txtKommentar1.Text,
                .Kommentar2 = txtKommentar2.Text,
                .Kommentar3 = txtKommentar3.Text,
                .Programmversion = Programmversion,
                .erstellt = "Ergebnis erstellt: " & Now,
                .Wettbewerbsleiter = WBL,
                .Schiedsrichter = Schieri,
                .Rechenbuero = Rechenbuero,
                .ListeH1 = Me.Text,               'aktuelle Listen-Überschift
                .Logo = ImageLogo
            }
            '****** Liste mit Überschriften ****
            For svIndex As Integer = 0 To LvwAuswertungsliste.Columns.Count - 1
                ' Header line: the district column is kept only when check_Kreis is ticked.
                ' Columns 5 and 7 are dropped because the data rows combine each own/opponent
                ' pair.
                locZeile = LvwAuswertungsliste.Columns(svIndex).Text    'Text in Variable     
                Select Case svIndex
                    Case 0              'Spalte "Platz"
                    Case 3              'Spalte "Kreis"
                        If check_Kreis.Checked = False Then locZeile = Nothing
                    Case 5              'Punkte Spiele
                        locZeile = Nothing
                    Case 7              'Punkte Stock
                        locZeile = Nothing
                End Select
                ' Is true only for a non-empty string, so dropped columns add nothing and are not
                ' padded.
                If locZeile > Nothing Then
                    ' Example: "Verein" (6 characters) in column 2 receives 18 spaces to reach a
                    ' width of 24.
                    While locZeile.Length < PrintTabArray(svIndex) 'solange auffüllen, bis Zieltablänge erreicht
                        locZeile += " "   'Leerstelle auffüllen
                    End While
                End If
                locDatensatz.ListeH2 += locZeile
            Next

            '*** Ende Schreiben Listenkopf ****

            Dim SpielpunkteA As String = Nothing
            Dim SpielpunkteB As String = Nothing
            Dim StockpunkteA As String = Nothing
            Dim StockpunkteB As String = Nothing
            Dim locVerein As String = Nothing
            Dim Schuetze As String

            '*** Schreiben der Teilnehmerzeilen ***
            For svIndex As Integer = 0 To AnzahlMannschaften - 1    'Zeile enthält alle Daten eines SV
                For svCol As Integer = 0 To LvwAuswertungsliste.Columns.Count - 1   'Spalte eines SVs mit Schützen
                    locZeile = LvwAuswertungsliste.Items(svIndex).SubItems(svCol).Text

                    Select Case svCol
                        Case 1
                            ' Holds the start-number text from column 1, which is later used to
                            ' look up the team members.
                            locVerein = locZeile
                        Case 3
                            If check_Kreis.Checked = False Then
                                locZeile = Nothing
                            Else
                                ' An empty district becomes five spaces, so the padding below
                                ' still runs and the following columns stay aligned.
                                If locZeile = Nothing Then locZeile = "     "
                            End If
                        Case 4, 5
                            ' Column 4 is stored and printed empty; column 5 then prints
                            ' "own:opponent", for example "10" and "4" become "10:4" padded to 8.
                            ' This relies on column 4 being read before column 5.
                            If svCol = 4 Then
                                SpielpunkteA = locZeile
                                locZeile = Nothing
                            ElseIf svCol = 5 Then
                                SpielpunkteB = locZeile
                                locZeile = SpielpunkteA & ":" & SpielpunkteB
                            End If
                        Case 6, 7
                            If svCol = 6 Then
                                StockpunkteA = locZeile
                                locZeile = Nothing
                            ElseIf svCol = 7 Then
                                StockpunkteB = locZeile
                                locZeile = StockpunkteA & ":" & StockpunkteB
                            End If
                        Case 9
                            locZeile = Nothing
                    End Select
                    If locZeile > Nothing Then              'auffüllen
                        While locZeile.Length < PrintTabArray(svCol)
                            locZeile += " "
                        End While
                    End If
                    locDatensatz.Liste += locZeile
                Next
                locDatensatz.Liste += vbCrLf

                'Ende VereinsZeile in locDatensatz

                'jetzt die Schützen des SV in locDatensatz schreiben
                Schuetze = Nothing
                If check_Schuetzen.Checked = True Then
                    ' Team member text is added under the club line only when check_Schuetzen is
                    ' ticked and the lookup returns something.
                    Schuetze = GetSchuetzen4StarterNr(locVerein)
                    If Schuetze > Nothing Then
                        locDatensatz.Liste += Schuetze & vbCrLf
                    End If
                End If
                ' A blank line separates each club block from the next.
                locDatensatz.Liste += vbCrLf  'Leerzeile nach Schützen
            Next
            Dim locDruckDialog As New FrmListendruck   'wird angezeigt...

            ' DialogDarstellen shows the page; the dialog is disposed here only when it returns
            ' Cancel.
            If locDruckDialog.DialogDarstellen(locDatensatz) = DialogResult.Cancel Then
                locDruckDialog.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a semicolon-separated file: two heading lines, the column titles, then every ListView
    ''' row in its current on-screen order.
    ''' </summary>
    Private Sub BtnExport2_Click(sender As Object, e As EventArgs) Handles btnExport2.Click
        Dim Zeile As String = Nothing
        Dim locStream As StreamWriter
        Dim locDialSaveAus As New SaveFileDialog

        Try
            With locDialSaveAus
                .CheckPathExists = True
                .DefaultExt = "*.csv"
                .Filter = "csv-Dateien (*.csv)|*.csv|Alle Dateien (*.*)|*.*"

                ' Cancelling the file dialog leaves without creating a file.
                If .ShowDialog = DialogResult.Cancel Then Exit Sub
                ' Opens the chosen file for writing; an existing file is overwritten.
                locStream = New StreamWriter(.FileName)
            End With

            locStream.WriteLine(Ueberschrift1 & ";" & Ueberschrift2 & ";" & Ueberschrift3)
            locStream.WriteLine("Siegerliste:;" & Ueberschrift4 & ";" & txtKommentar1.Text)
            '*** Spaltennamen schreiben ****
            For svIndex As Integer = 0 To LvwAuswertungsliste.Columns.Count - 1
                ' Every value, including the last one, is followed by a semicolon, so each line
                ' ends with one.
                Zeile += LvwAuswertungsliste.Columns(svIndex).Text & ";"
            Next
            locStream.WriteLine(Zeile)
            '*** Daten schreiben
            Zeile = Nothing
            For svIndex As Integer = 0 To LvwAuswertungsliste.Items.Count - 1         'maximale Zeilenzahl
                For svCol As Integer = 0 To LvwAuswertungsliste.Columns.Count - 1         'maximale Spaltenzahl
                    Zeile += LvwAuswertungsliste.Items(svIndex).SubItems(svCol).Text & ";"
                Next
                locStream.WriteLine(Zeile)
                ' Resets the line buffer so each row starts empty; appending to Nothing behaves
                ' like appending to an empty string.
                Zeile = Nothing
            Next
            locStream.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
