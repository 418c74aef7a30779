' Shows and edits the tournament's team start list, which is held in the shared collection
' locStarter_Gesamt, in a ListView. OnLoad builds the columns and then either starts entering
' teams or shows the existing list. ElementeDarstellen rebuilds every row from the collection and
' tags each row with its StarterDaten object, so selecting, editing and deleting all work back to
' that object. Any change makes the TtsslDataChanged label visible as an unsaved-data flag: saving
' hides it, and both close paths check it. Menus in FrmMain are switched on or off depending on
' how the team count compares with Globales.AnzahlMannschaften.
Public Class FrmStarter
    ''' <summary>
    ''' Runs after the form has closed, so this is the last chance to save. The second half hands
    ''' control back to the main window and enables scoring only when the list holds exactly the
    ''' configured number of teams.
    ''' </summary>
    Protected Overrides Sub OnClosed(e As EventArgs)
        ' The visible status label is the only record of unsaved edits; it is hidden before asking
        ' so the question is put once.
        If TtsslDataChanged.Visible = True Then
            TtsslDataChanged.Visible = False
            If MessageBox.Show("Geänderte Daten sind noch nicht gespeichert!",
                                   "Speichern?",
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Me.Close()
            Else
                ' Starter_FileName already holds the folder (FrmMain sets it).
                locStarter_Gesamt.XMLSerialize(Starter_FileName)
            End If
        End If
        FrmMain.TsmStarter.Visible = True
        FrmMain.TsmStarter.Enabled = True
        ' A missing list, or one whose count differs from AnzahlMannschaften, turns scoring off
        ' and shows the hint.
        If Not locStarter_Gesamt Is Nothing AndAlso locStarter_Gesamt.Count = AnzahlMannschaften Then
            FrmMain.TsmBewertung.Enabled = True
            FrmMain.TsslInfo.Text = ""
        Else
            FrmMain.TsmBewertung.Enabled = False
            FrmMain.TsslInfo.Text = "Startliste noch nicht vollständig"
        End If


    End Sub


    ''' <summary>
    ''' Any exception during setup, such as a missing start list, is caught and reported as "no
    ''' tournament loaded" with its own message.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        Try
            Me.Text = "Starterdaten für " & DateiKuerzel
            MyBase.OnLoad(e)
            Vorbereitungen()
            ' An empty list opens the entry loop straight away; otherwise the stored teams are
            ' shown.
            If locStarter_Gesamt.Count = 0 Then
                NeuerStarter()
            Else
                ElementeDarstellen()
            End If
            ' This overrides the height set by ElementeDarstellen; with 10 teams it is 10 * 13 +
            ' 150 = 280 pixels.
            Me.Height = LvwStarter.Items.Count * 13 + 150
            MyBase.Show()
        Catch ex As Exception
            MsgBox("noch kein Turnier geladen" & vbNewLine & ex.Message, MsgBoxStyle.Information, "Fehlende Daten")
        End Try
    End Sub

    Sub Vorbereitungen()
        With LvwStarter
            .BackColor = Color.Bisque
            .GridLines = True
            .Items.Clear()

            With .Columns
                .Clear()
                ' A width of -2 lets the ListView size each column to its header text and content.
                ' The seven columns must stay in the same order as the subitems added in
                ' ElementInListe.
                .Add(My.Resources.Spalte_Startnr, -2)
                .Add(My.Resources.Spalte_Verein, -2)
                .Add(My.Resources.Spalte_Kreis, -2)
                .Add(My.Resources.Spalte_Schuetze1, -2)
                .Add(My.Resources.Spalte_Schuetze2, -2)
                .Add(My.Resources.Spalte_Schuetze3, -2)
                .Add(My.Resources.Spalte_Schuetze4, -2)
            End With
        End With
    End Sub


    ''' <summary>
    ''' Clears the view and refills it from locStarter_Gesamt, then resizes the form to fit the rows
    ''' and the auto-sized columns.
    ''' </summary>
    Sub ElementeDarstellen()

        LvwStarter.BeginUpdate()
        Dim SpaltenBreite As Integer = 0
        LvwStarter.Items.Clear()
        locStarter_Gesamt.ForEach(AddressOf ElementInListe)

        ' Each column is set back to -2 so it fits the new content, and the Width read back is
        ' added to the total that becomes the form width.
        For Each Spalte As ColumnHeader In LvwStarter.Columns
            Spalte.Width = -2
            SpaltenBreite += Spalte.Width
        Next
        LvwStarter.EndUpdate()

        ' With 8 teams the height is 8 * 12 + 170 = 266 pixels.
        Me.Height = LvwStarter.Items.Count * 12 + 170
        Me.Width = SpaltenBreite

    End Sub

    ''' <summary>
    ''' Counts the rows whose subitem in the given column ends in "{J}". If anything fails, the
    ''' message is shown and the function returns 0.
    ''' </summary>
    Function ZaehleInspalte(Spalte As Integer) As Integer
        Try
            Dim Anzahl = 0
            For Each Elem As ListViewItem In LvwStarter.Items
                ' ToString is taken on the ListViewSubItem itself, not on its Text, so its last
                ' three characters are compared.
                Dim wert = Elem.SubItems(Spalte).ToString
                If wert.Substring(wert.Length - 3) = "{J}" Then
                    Anzahl += 1
                End If
            Next

            Return Anzahl
        Catch ex As Exception
            MsgBox("keine sortierbaren Daten", MsgBoxStyle.Critical, ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Adds one row for a team: the start number in the first column, followed by club, district
    ''' and the four shooters.
    ''' </summary>
    Sub ElementInListe(Element As StarterDaten)
        Dim LvwEntry As New ListViewItem(Element.StartNr.ToString)
        ' The shared string Starter_Verein grows by "number;  club " on every call and is not
        ' reset here.
        Starter_Verein &= Element.StartNr.ToString() & ";  " & Element.Verein & " "
        With LvwEntry.SubItems
            LvwEntry.BackColor = Color.AntiqueWhite
            .Add(Element.Verein)
            .Add(Element.Kreis)
            .Add(Element.Schuetze1)

            .Add(Element.Schuetze2)

            .Add(Element.Schuetze3)
            .Add(Element.Schuetze4)
        End With

        ' The Tag keeps a reference to the StarterDaten object so that the edit, delete and
        ' selection handlers reach the entry in locStarter_Gesamt.
        LvwEntry.Tag = Element
        LvwStarter.Items.Add(LvwEntry)
    End Sub

    ''' <summary>
    ''' Replaces the whole start list with the contents of a chosen file.
    ''' </summary>
    Sub TsmStarterlisteLaden_Click(sender As Object, e As EventArgs) Handles TsmStarterlisteLaden.Click


        Dim Importdialog As New OpenFileDialog()
        Importdialog.CheckFileExists = True
        Importdialog.CheckPathExists = True
        Importdialog.DefaultExt = "*.stxml"
        Importdialog.Filter = "XML-Dateien (*.stxml)|*.stxml|Alle Dateien (*.*)|*.*"
        Me.MdiParent = FrmMain
        If Importdialog.ShowDialog <> DialogResult.Cancel Then
            Me.Text = "Starterliste aus Datei: " & Importdialog.FileName
            TsmStarterlisteSpeichern.Enabled = True
            ' The loaded collection replaces locStarter_Gesamt completely, and scoring is enabled
            ' below only when it holds the configured number of teams.
            locStarter_Gesamt = StarterGesamt.XmlDeserialize(Importdialog.FileName)
            FrmMain.TsmStarterlisteDrucken.Enabled = True
            ElementeDarstellen()
            FrmMain.TsmBewertung.Enabled = locStarter_Gesamt.Count = Globales.AnzahlMannschaften
            MsgBox("Datei unter dem Turniernamen speichern und Starter neu laden", vbInformation, "Starterliste in Turnier integrieren?")
            Importdialog = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes locStarter_Gesamt to a file chosen by the user. Clearing the unsaved flag afterwards
    ''' keeps the close paths from prompting.
    ''' </summary>
    Private Sub TsmStarterlisteSpeichern_Click(sender As Object, e As EventArgs) Handles TsmStarterlisteSpeichern.Click
        Dim Speicherdialog As New SaveFileDialog()
        Speicherdialog.CheckPathExists = True
        Speicherdialog.DefaultExt = "*.stxml"
        ' The default name is Data_file_path joined directly to DateiKuerzel, with no separator
        ' added here.
        Speicherdialog.FileName = Data_file_path & DateiKuerzel & ".stxml"
        Speicherdialog.Filter = "Starter-Dateien (*.stxml)|*.stxml|Alle Dateien (*.*)|*.*"
        If Speicherdialog.ShowDialog <> DialogResult.Cancel Then
            locStarter_Gesamt.XMLSerialize(Speicherdialog.FileName)
            TtsslDataChanged.Visible = False
            FrmMain.TsmStarterlisteDrucken.Enabled = True
            FrmMain.TsmTurnierQuittungen.Enabled = True
            FrmMain.TsmKehrkartenDrucken.Enabled = True
            FrmMain.TsmBahnkartenDrucken.Enabled = True
            Speicherdialog = Nothing
        End If
    End Sub

    Sub LvwStarter_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles LvwStarter.ColumnClick

        ' The clicked column index is used directly as the sort key. For example, clicking the
        ' district column (index 2) sorts by Kreis, while the shooter columns (4 to 6) are
        ' refused.
        Dim SortVorschrift As StarterSortierenNach = e.Column
        ' 0 = Startnummer,
        ' 1 = Verein,
        ' 2 = Kreis,
        '3 = Preiskategorie (ohne Preis)
        If SortVorschrift < StarterSortierenNach.Schuetze1 Then
            locStarter_Gesamt.Sortieren(SortVorschrift)
            ElementeDarstellen()
            TsslAusgewählterStarter.Text = "Sortiert nach " & SortVorschrift.ToString
        Else
            TsslAusgewählterStarter.Text = "diese Sortierung wird nicht unterstützt"

        End If

    End Sub

    ''' <summary>
    ''' Wired to both Click and SelectedIndexChanged. A single selection shows "number Verein: club"
    ''' and enables edit and delete.
    ''' </summary>
    Private Sub LvwStarter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LvwStarter.Click, LvwStarter.SelectedIndexChanged

        If LvwStarter.SelectedIndices.Count = 0 Then
            TsslAusgewählterStarter.Text = "Kein Starter selektiert"
            TsmStarterBearbeiten.Enabled = False
        ElseIf LvwStarter.SelectedIndices.Count > 1 Then
            TsslAusgewählterStarter.Text = "Mehrere Starter selektiert"
        Else
            Dim selectedStarter As StarterDaten = LvwStarter.SelectedItems(0).Tag
            Dim selection As String = selectedStarter.StartNr.ToString
            selection &= " Verein: " & selectedStarter.Verein

            TsmStarterBearbeiten.Enabled = True
            TsslAusgewählterStarter.Text = selection
            TsmBearbeiten.Enabled = True
            TsmLöschen.Enabled = True
            ' Caps the data label at 250 characters followed by "...".
            If TSSL_Daten.Text > "" AndAlso TSSL_Daten.Text.Length > 250 Then
                TSSL_Daten.Text = TSSL_Daten.Text.Substring(0, 250) & "..."
            End If
        End If
    End Sub

    Private Sub FrmStarter_FormClosing(sender As Object, e As EventArgs) Handles MyBase.FormClosing

    End Sub

    ''' <summary>
    ''' Asks about unsaved data before closing. The flag is hidden first, so OnClosed does not ask a
    ''' second time.
    ''' </summary>
    Private Sub TsmStarterBeenden_Click(sender As Object, e As EventArgs) Handles TsmStarterBeenden.Click
        If TtsslDataChanged.Visible = True Then
            TtsslDataChanged.Visible = False
            If MessageBox.Show("Geänderte Daten sind noch nicht gespeichert!",
                                   "Speichern?",
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Me.Close()
            Else
                locStarter_Gesamt.XMLSerialize(Data_file_path & "\" & DateiKuerzel & ".stxml")
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also runs on double-click. The edit dialog receives the tagged object itself, and the
    ''' unsaved flag is set whether or not anything changed.
    ''' </summary>
    Private Sub TsmBearbeiten_Click(sender As Object, e As EventArgs) Handles TsmBearbeiten.Click, LvwStarter.DoubleClick
        If LvwStarter.SelectedIndices.Count > 0 Then
            Dim selectedStarter As StarterDaten = LvwStarter.SelectedItems(0).Tag
            frmStarterbearbeiten.Bearbeiten(selectedStarter)
            ElementeDarstellen()
            TsmStarterlisteSpeichern.Enabled = True
            FrmMain.TsmBewertung.Enabled = True
            TtsslDataChanged.Visible = True
        End If
    End Sub

    Private Sub TsmNeuerStarter_Click(sender As Object, e As EventArgs) Handles TsmNeuerStarter.Click
        NeuerStarter()


    End Sub

    ''' <summary>
    ''' Keeps asking for new teams until the dialog returns start number 100 or the limit is
    ''' reached. Each accepted team is stored, shown and flagged as unsaved.
    ''' </summary>
    Private Sub NeuerStarter()
        ' This local variable hides the global one, so the limit checks below name
        ' Globales.AnzahlMannschaften explicitly.
        Dim AnzahlMannschaften = LvwStarter.Items.Count
        Dim NeueerStarter As New StarterDaten
        While True


            If locStarter_Gesamt IsNot Nothing Then
                ' With 8 teams configured, the dialog opens up to a count of 7; the limit
                ' message appears once the count is 8.
                If locStarter_Gesamt.Count < Globales.AnzahlMannschaften Then
                    TsmBearbeiten.Enabled = False
                    NeueerStarter = frmStarterbearbeiten.NeuerStarter()
                    ' A start number of 100 from the dialog ends the loop without adding anything.
                    If NeueerStarter.StartNr = 100 Then
                        Exit Sub
                    End If
                Else
                    TsmBearbeiten.Enabled = True
                    TsmNeuerStarter.Enabled = False
                    MessageBox.Show("Die max. Anzahl für den gewählten Spiegel ist bereits erreicht",
                                    "Hinweis! ",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                If NeueerStarter.StartNr = 100 Then
                    Exit Sub
                End If
            End If
            locStarter_Gesamt.Add(NeueerStarter)
            ElementeDarstellen()
            Me.Height = LvwStarter.Items.Count * 11 + 150
            TsmStarterlisteSpeichern.Enabled = True
            TtsslDataChanged.Visible = True
            ' Scoring is enabled only when the count exactly matches the configured number of
            ' teams.
            If locStarter_Gesamt.Count = Globales.AnzahlMannschaften Then
                FrmMain.TsmBewertung.Enabled = True
            End If
            FrmMain.TsmStarterlisteDrucken.Enabled = True

        End While
    End Sub

    Private Sub TsmLöschen_Click(sender As Object, e As EventArgs) Handles TsmLöschen.Click
        If LvwStarter.SelectedItems.Count > 0 Then
            If MessageBox.Show("Sind Sie sicher, dass Sie diesen Starter löschen möchten?",
                              "Achtung!",
                              MessageBoxButtons.YesNo,
                              MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The view is rebuilt only after this loop, because ElementeDarstellen clears the
                ' items whose selection is being walked.
                For Each item As ListViewItem In LvwStarter.SelectedItems
                    locStarter_Gesamt.Remove(item.Tag)
                Next
                ElementeDarstellen()
                ' Once the count is back to the configured limit or below, adding new teams is
                ' allowed again.
                If locStarter_Gesamt.Count < Globales.AnzahlMannschaften + 1 Then
                    TsmNeuerStarter.Enabled = True
                End If
                TtsslDataChanged.Visible = True
            End If

        End If
    End Sub

End Class
