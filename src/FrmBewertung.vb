' Displays every recorded result as one row per game and lane, and lets the user load, save, edit,
' delete and add results through the menu. All methods work on the shared collection locBW_Gesamt:
' the load, delete, add and column-click handlers change or sort it, and
' BewertungsElementeDarstellen rebuilds the ListView from it through ElementInListe. Each row
' keeps its record in Tag, so selection, editing and deleting map a row back to the collection.
' The column sums are read from the displayed sub-item texts, so they depend on the column order
' fixed in Vorbereitungen. TtsslDataChanged shows whether changes still need saving.
Public Class FrmBewertung
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Runs when the form closes: it shows the main form's Bewertung menu item again and clears the
    ''' main status text.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        'verhindere Tastaturbefehle auf Turnierformular
        FrmMain.TsmBewertung.Visible = True
        FrmMain.TsslInfo.Text = ""
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)

        ' When fewer starters exist than teams, the method returns before the base OnLoad call and
        ' before the columns are built, so the form opens with an empty list.
        If locStarter_Gesamt.Count < AnzahlMannschaften Then
            MsgBox("Ohne vollständige Starterliste keine Bewertungen", MsgBoxStyle.Critical,
                   "erst Startliste mit " & AnzahlMannschaften.ToString & " Startern anlegen.")
            Exit Sub
        End If
        Me.Text = "Bewertungen    für " & DateiKuerzel

        MyBase.OnLoad(e)
        FrmMain.MinimizeBox = True

        ' The columns must exist before any rows are added, because ElementInListe fills sub-items
        ' by position.
        Vorbereitungen()
        BewertungsElementeDarstellen()
        TssL_aktuell.Visible = True
        TssL_aktuell.Text = "Anzahl der Bewertungen: " & LvwBewertungen.Items.Count.ToString
        TsslSumme.Visible = False
        tsslAusgewählteBewertung.Visible = False
    End Sub

    Sub Vorbereitungen()
        With LvwBewertungen
            .GridLines = True
            .Items.Clear()

            With .Columns
                .Clear()
                ' Ten columns in a fixed order. GetSumme_Startnr reads indexes 2 to 7 directly,
                ' and the column index of a click is used as the sort key, so changing this order
                ' changes both. A width of -2 lets the ListView size each column automatically.
                .Add(My.Resources.Spalte_SpielNr, -2)                                       '0
                .Add(My.Resources.Spalte_Bahn, -2)                                          '1
                .Add(My.Resources.Spalte_StartnrLinks, -2, HorizontalAlignment.Center)      '2
                .Add(My.Resources.Spalte_SpielpunkteLinks, -2, HorizontalAlignment.Right)   '3
                .Add(My.Resources.Spalte_SpielpunkteRechts, -2, HorizontalAlignment.Left)   '4
                .Add(My.Resources.Spalte_StockpunkteLinks, -2, HorizontalAlignment.Right)   '5
                .Add(My.Resources.Spalte_StockpunkteRechts, -2, HorizontalAlignment.Left)   '6
                .Add(My.Resources.Spalte_GegnerNr, -2, HorizontalAlignment.Center)          '7
                .Add(My.Resources.Spalte_StockDifferenz, -2, HorizontalAlignment.Center)    '8
                .Add(My.Resources.Spalte_Verein, -2, HorizontalAlignment.Left)              '9
            End With
        End With
    End Sub

    Sub BewertungsElementeDarstellen()
        Dim lviColumn As System.Windows.Forms.ColumnHeader

        With LvwBewertungen
            .BeginUpdate()
            ' An empty collection only clears the list, so deleting the last record leaves an
            ' empty view without resizing the form.
            If locBW_Gesamt.Count > 0 Then
                .Items.Clear()

                Try
                    locBW_Gesamt.ForEach(AddressOf ElementInListe)

                    For Each lviColumn In LvwBewertungen.Columns
                        lviColumn.Width = -2
                    Next
                    ' The form grows with the row count. For example, 10 rows give 10 * 12 + 165 =
                    ' 285 pixels.
                    Me.Height = LvwBewertungen.Items.Count * 12 + 165
                    Me.Width = 740
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Fehler bei der Befehlsausführung:", MessageBoxButtons.OK,
                                        MessageBoxIcon.Warning)
                End Try
            Else
                .Items.Clear()
            End If
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Builds one row from a record. As a side effect it stores the stock point difference on the
    ''' record itself, so the stored StockDifferenz is refreshed on every redraw.
    ''' </summary>
    Sub ElementInListe(Element As BW_Daten)
        Dim Strg As String
        Dim Differenz As Integer
        Dim lvig As New ListViewItem(Element.SpielNr.ToString)

        ' The club column shows the clubs of both starters, left first, joined by " / ".
        Strg = GetVerein4StarterNr(Element.StartNrLinks.ToString) & " / " + GetVerein4StarterNr(Element.StartNrRechts.ToString)
        ' Example: 17 stock points left and 9 right give a difference of 8. A negative value means
        ' the right starter scored more.
        Differenz = Element.StockPunkteLinks - Element.StockPunkteRechts
        With lvig.SubItems
            Element.StockDifferenz = Differenz
            lvig.BackColor = Color.AntiqueWhite
            .Add(Element.BahnNr.ToString)
            .Add(Element.StartNrLinks.ToString)
            .Add(Element.SpielPunkteLinks.ToString)
            .Add(Element.SpielPunkteRechts.ToString)
            .Add(Element.StockPunkteLinks.ToString)
            .Add(Element.StockPunkteRechts.ToString)
            .Add(Element.StartNrRechts.ToString)
            .Add(Element.StockDifferenz.ToString)
            .Add(Strg)
        End With
        ' The Tag keeps the record so that the select, edit and delete handlers can reach it
        ' without searching.
        lvig.Tag = Element
        LvwBewertungen.Items.Add(lvig)
    End Sub

    Sub LvwBewertungen_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles LvwBewertungen.ColumnClick
        ' The clicked column index is converted to the sort enum, so the enum values have to match
        ' the column positions.
        Dim BW_x As BW_SortierenNach = e.Column
        ' Columns 0 to 8 sort the collection and redraw the list. Column 9, the club column, is
        ' not sorted.
        If BW_x < 9 Then
            locBW_Gesamt.Sortieren(BW_x)
            BewertungsElementeDarstellen()  'zeigt sortierte bewertung an
            TssL_aktuell.Text = LvwBewertungen.Items.Count.ToString & " Bewertungen, sortiert nach " & BW_x.ToString & "  "
            ' A sum is shown only for the four point columns. For the other columns, the previous
            ' sum text stays in the status bar.
            If BW_x = BW_SortierenNach.SpielpunkteLinks Or BW_x = BW_SortierenNach.SpielpunkteRechts Or
               BW_x = BW_SortierenNach.StockpunkteLinks Or BW_x = BW_SortierenNach.StockpunkteRechts Then
                TsslSumme.Text = " Spaltensumme: " & GetSumme_ausSpalte(BW_x).ToString & "  "
            End If
        Else
            TsslSumme.Text = " nach Quote wird nicht sortiert"
        End If
        tsslAusgewählteBewertung.Visible = False
        TsslSumme.Visible = True
        TssL_aktuell.Visible = True
    End Sub

    ''' <summary>
    ''' Also handles Click. With no selection the edit menu item is disabled, and with a selection
    ''' the status bar shows that row's game, lane, start number and points.
    ''' </summary>
    Private Sub LvwBewertungen_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles LvwBewertungen.SelectedIndexChanged, LvwBewertungen.Click
        Dim x As BW_Daten
        Dim StrA As String
        If LvwBewertungen.SelectedIndices.Count = 0 Then
            TssL_aktuell.Text = "Keine Bewertung selektiert  "
            tsmBearbeiten.Enabled = False
            Exit Sub
        Else
            tsmBearbeiten.Enabled = True
            x = CType(LvwBewertungen.SelectedItems(0).Tag, BW_Daten)
            StrA = "  Spiel: " & x.SpielNr.ToString
            StrA = StrA + "  auf Bahn: " + x.BahnNr.ToString
            StrA = StrA + "  Startnr: " + x.StartNrLinks.ToString
            StrA = StrA + ",  Spielpunkte: " + x.SpielPunkteLinks.ToString + " : " + x.SpielPunkteRechts.ToString
            StrA = StrA + ",  Stockpunkte: " + x.StockPunkteLinks.ToString + " : " + x.StockPunkteRechts.ToString
            TssL_aktuell.Text = StrA
            TssL_aktuell.Visible = True
            TsslSumme.Visible = False
        End If
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As System.EventArgs)
        Dim Dlg As New OpenFileDialog With {.CheckFileExists = True, .CheckPathExists = True, .DefaultExt = "*.bwxml", .Filter = "XML-Dateien (*.bwxml)|*.bwxml|Alle Dateien (*.*)|*.*"}
        If Dlg.ShowDialog <> DialogResult.Cancel Then
            locBW_Gesamt = Bewertung_Gesamt.XmlDeserialize(Dlg.FileName)
            BewertungsElementeDarstellen()
            MsgBox("Diese Daten sind noch nicht dem Turnier zugeordnet", MsgBoxStyle.Critical, "speichern unter Turnier-Kürzel")
            Dlg = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Redraws the list like BewertungsElementeDarstellen, but with no empty check, no resizing of
    ''' the form and no error handling.
    ''' </summary>
    Sub ElementeDarstellen()
        With LvwBewertungen
            .BeginUpdate()
            .Items.Clear()
            locBW_Gesamt.ForEach(AddressOf ElementInListe)
            Dim lviColumn As System.Windows.Forms.ColumnHeader
            For Each lviColumn In LvwBewertungen.Columns
                lviColumn.Width = -2
            Next
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Sums a points column from one starter's point of view. When the starter is the left one
    ''' (column 2), the requested column is taken as it is. When the starter is the opponent (column
    ''' 7), left and right are swapped. Example: for starter 5 and column 3, a row with 5 on the
    ''' left and 2:0 game points adds 2, and a row with 5 as opponent and 0:2 adds column 4, which
    ''' is 2, for a total of 4.
    ''' </summary>
    Function GetSumme_Startnr(StartNrToCalc As Integer, SpalteToCalc As Integer) As Integer
        'berechnet die Spaltensumme für eine Startnr, als linker oder als rechter Starter

        Try
            Dim d As Integer = 0
            Dim Wert As Integer = 0
            With LvwBewertungen
                For Each ListItem As ListViewItem In .Items
                    With ListItem.SubItems
                        If .Item(2).Text = StartNrToCalc.ToString Then
                            ' Only columns 3 to 6 are summed; any other column number leaves the
                            ' sum at 0.
                            Select Case SpalteToCalc
                                Case 3 : Wert = CInt(.Item(3).Text) : d += Wert
                                Case 5 : Wert = CInt(.Item(5).Text) : d += Wert
                                Case 4 : Wert = CInt(.Item(4).Text) : d += Wert
                                Case 6 : Wert = CInt(.Item(6).Text) : d += Wert
                            End Select
                        ElseIf .Item(7).Text = StartNrToCalc.ToString Then
                            Select Case SpalteToCalc
                                Case 3 : Wert = CInt(.Item(4).Text) : d += Wert
                                Case 5 : Wert = CInt(.Item(6).Text) : d += Wert
                                Case 4 : Wert = CInt(.Item(3).Text) : d += Wert
                                Case 6 : Wert = CInt(.Item(5).Text) : d += Wert
                            End Select
                        End If
                    End With
                Next
            End With
            Return d
        Catch ex As Exception
            ' If a cell text is not a number, CInt throws, and after the message the function
            ' returns its default value 0.
            MsgBox("keine addierbaren Daten", MsgBoxStyle.Critical, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Adds up the text of one column over all displayed rows. On text that is not a number, a
    ''' message is shown and the function returns 0.
    ''' </summary>
    Function GetSumme_ausSpalte(SpalteToCalc As Integer) As Integer
        'berechnet die Summe einer Spalte

        Try
            Dim d As Integer = 0
            Dim Wert As String = "0"
            With LvwBewertungen
                For Each ListItem As ListViewItem In .Items
                    With ListItem.SubItems
                        Wert = .Item(SpalteToCalc).Text
                        d += CInt(Wert)
                    End With
                Next
            End With
            Return d
        Catch ex As Exception
            MsgBox("keine addierbaren Daten", MsgBoxStyle.Critical, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first record with the given game and lane, or Nothing when none matches.
    ''' </summary>
    Function Get_BW(SuchSpiel As Integer, SuchBahn As Integer) As BW_Daten
        For Each lvi In locBW_Gesamt
            If lvi.SpielNr = SuchSpiel And lvi.BahnNr = SuchBahn Then
                Return lvi
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns True when a record with this game and lane exists; otherwise the function ends
    ''' without Return and yields the Boolean default False.
    ''' </summary>
    Function SucheSpielundBahn(SuchSpiel As Integer, SuchBahn As Integer) As Boolean
        For Each LVI In locBW_Gesamt
            If LVI.SpielNr = SuchSpiel And LVI.BahnNr = SuchBahn Then
                Return True
            End If
        Next
    End Function


    ''' <summary>
    ''' Loads a results file chosen in the dialog, shows it, enables evaluation on the main form and
    ''' writes the data straight away under the current tournament abbreviation, so the loaded
    ''' results become that tournament's file.
    ''' </summary>
    Private Sub TsmBWL_Click(sender As Object, e As EventArgs) Handles tsmBWL.Click
        Dim Dlg As New OpenFileDialog With {.FileName = BW_FileName, .CheckFileExists = True, .CheckPathExists = True, .DefaultExt = "*.bwxml"}

        If FrmMain.Tag.ToString <> "" Then        'beim ladeen keine Datei geladen, dialog offen lassen 
            Dlg.FileName = FrmMain.Tag.ToString & ".bwxml"
            Dlg.Filter = "XML-Dateien (" & FrmMain.Tag.ToString & "*.bwxml)|" & FrmMain.Tag.ToString & "*.bwxml|Alle Dateien (*.*)|*.*"
        Else
            Dlg.Filter = "XML-Dateien (*.bwxml)|*.bwxml|Alle Dateien (*.*)|*.*"

        End If
        If Dlg.ShowDialog <> DialogResult.Cancel Then
            locBW_Gesamt = Bewertung_Gesamt.XmlDeserialize(Dlg.FileName)
            BewertungsElementeDarstellen()
            FrmMain.TsmAuswerten.Enabled = True
            locBW_Gesamt.XMLSerialize(BW_FileName)
            Dlg = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Saves the whole collection to the chosen file and clears the unsaved-changes marker;
    ''' cancelling leaves the marker unchanged.
    ''' </summary>
    Private Sub TsmSpeichern_Click(sender As Object, e As EventArgs) Handles tsmSpeichern.Click
        Dim Dlg As New SaveFileDialog With {
            .FileName = BW_FileName,
            .CheckPathExists = True,
            .DefaultExt = "*.bwxml",
            .Filter = "Bewertungs-Dateien (*.bwxml)|*.bwxml|Alle Dateien (*.*)|*.*"}

        If Dlg.ShowDialog <> DialogResult.Cancel Then
            locBW_Gesamt.XMLSerialize(Dlg.FileName)
            TtsslDataChanged.Visible = False
            Dlg = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Also runs on a double-click of a row. The selected record is passed to the edit form and
    ''' then the list is redrawn.
    ''' </summary>
    Private Sub TsmBearbeiten_Click(sender As Object, e As EventArgs) Handles tsmBearbeiten.Click, LvwBewertungen.DoubleClick
        Dim BW As BW_Daten
        With LvwBewertungen
            If .Items.Count > 0 And .SelectedItems.Count > 0 Then
                BW = CType(.SelectedItems(0).Tag, BW_Daten)
                FrmBewertungBearbeiten.Bearbeiten(BW)

                'und darstellen
                If BW.SpielNr < 100 Then
                    ElementeDarstellen()
                    TtsslDataChanged.Visible = True
                Else
                    BW.SpielNr -= 100      'in echte SpielNr drehen
                    ElementeDarstellen()
                End If
                FrmMain.TsmBewertung.Enabled = True
            Else
                MsgBox("Es ist keine Bewertung ausgewählt", MsgBoxStyle.Exclamation, "Erst selektieren, dann bearbeiten.")
            End If
        End With
    End Sub

    Private Sub TsmLöschen_Click(sender As Object, e As EventArgs) Handles tsmLöschen.Click
        Dim itmX As ListViewItem
        Dim result As Integer

        ' MultiSelect is off, so at most one row is selected. Its record is removed from the
        ' collection and the list is rebuilt.
        If LvwBewertungen.SelectedItems.Count > 0 Then
            result = MessageBox.Show("Sind Sie sicher, dass Sie diese Bewertung löschen möchten?", "Achtung!",
                                     MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                For Each itmX In LvwBewertungen.SelectedItems
                    locBW_Gesamt.Remove(CType(itmX.Tag, BW_Daten))
                Next
                BewertungsElementeDarstellen()
                TtsslDataChanged.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for one new record after another until the edit form returns game number 0. Each other
    ''' record is added and shown at once, unless its game and lane are already scored.
    ''' </summary>
    Private Sub TsmNeue_Click(sender As Object, e As EventArgs) Handles tsmNeue.Click
        Dim BW As BW_Daten
        Do
            ' Initflag is set to True before every call to the edit form.
            Initflag = True
            BW = FrmBewertungBearbeiten.NeueBewertungen()
            If BW.SpielNr = 0 Then              'Spiel=0 aud Formular zurück dann exit
                ' Leaving the loop saves the whole collection to BW_FileName, so the marker can be
                ' cleared.
                locBW_Gesamt.XMLSerialize(BW_FileName)
                TtsslDataChanged.Visible = False
                Exit Do
            ElseIf SucheSpielundBahn(BW.SpielNr, BW.BahnNr) Then
                MsgBox("Bewertung besteht bereits.", MsgBoxStyle.Exclamation, "Abbruch, und bei Bedarf Datensatz BEARBEITEN wählen.")
            Else
                locBW_Gesamt.Add(BW)
                BewertungsElementeDarstellen()
                TtsslDataChanged.Visible = True
            End If
            FrmMain.TsmAuswerten.Enabled = True
        Loop
    End Sub

    ''' <summary>
    ''' Closing the form triggers OnClosed, which restores the main form's menu item.
    ''' </summary>
    Private Sub TsmEnde_Click(sender As Object, e As EventArgs) Handles tsmEnde.Click
        Me.Close()
    End Sub
End Class
