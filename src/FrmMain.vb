' Acts as the MDI main window that runs the tournament workflow through its numbered menu.
' Choosing or editing a tournament reloads the saved starter and score files for the current file
' abbreviation and enables later menu steps and print items according to which files exist.
' Tournament, starter and score data sit in shared state (PubTurnier, locStarter_Gesamt,
' locBW_Gesamt, DateiKuerzel, Data_file_path) that this form reads and replaces. Each print item
' works out how many pages it needs and shows one preview dialog per page, stopping at the first
' Cancel. On exit the data in memory is written back only to files that already exist.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO

Public Class FrmMain
    Private WithEvents MyPrintDocument As New PrintDocument
    Private ReadOnly MyInhalt As ClassQPrint

    Private ReadOnly PrintPageSettings As New PageSettings
    Private ReadOnly StringToPrint As String
    Private ReadOnly ShowStarterByMouseOver As Boolean = False

    Private ReadOnly aktFileName As String

    ''' <summary>
    ''' The version text is set after the base load; any error during loading is shown in a message
    ''' box and startup goes on.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        Try
            MyBase.OnLoad(e)
            Tssl1.Text = Programmversion
            Me.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Fehler")
        End Try
    End Sub

    Protected Overrides Sub OnClosed(e As EventArgs)
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' The child windows are closed before saving. Each data set is written only if its file for
    ''' the current abbreviation already exists, so exiting never creates a new file. Close() runs
    ''' only after every save has succeeded; an exception leaves the main window open and shows the
    ''' message.
    ''' </summary>
    Private Sub EndeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EndeToolStripMenuItem.Click
        Try
            FrmStarter.Close()
            FrmListendruck.Close()
            FrmVorbereitung.Close()
            Dim aktfname = Data_file_path + DateiKuerzel
            If My.Computer.FileSystem.FileExists(aktfname + ".turxml") Then
                PubTurnier.XMLSerialize(aktfname + ".turxml")
            End If
            ' Scores are loaded and entered only with a starter list. Without one (a tournament
            ' save releases it, a tournament without its starter file has none) the score set in
            ' memory is not the file's and is not written over it.
            If My.Computer.FileSystem.FileExists(aktfname + ".bwxml") AndAlso locStarter_Gesamt IsNot Nothing AndAlso locStarter_Gesamt.Count > 0 Then
                locBW_Gesamt.XMLSerialize(aktfname + ".bwxml")
            End If
            If My.Computer.FileSystem.FileExists(aktfname + ".stxml") AndAlso locStarter_Gesamt IsNot Nothing Then
                locStarter_Gesamt.XMLSerialize(aktfname + ".stxml")
            End If
            Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Fehler bei Datensichern")
        End Try
    End Sub

    Private Sub StarterToolStripMenuItem_Click(sender As Object, e As EventArgs)
        FrmStarter.MdiParent = Me
        FrmStarter.Show()
    End Sub

    ''' <summary>
    ''' Wired to both the evaluation menu and the result-list print item, so both open the same
    ''' evaluation window as an MDI child.
    ''' </summary>
    Private Sub TsmAuswerten_Click(sender As Object, e As EventArgs) Handles TsmAuswerten.Click, TmErgebnisseDrucken.Click
        FrmAuswertung.MdiParent = Me
        FrmAuswertung.Show()
    End Sub

    ''' <summary>
    ''' If the score file already exists, only the title is rebuilt and no dialog appears. After
    ''' Cancel the tag becomes "Demo", but BW_FileName is still taken from the dialog.
    ''' </summary>
    Private Sub BewertungenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If File.Exists(BW_FileName) Then
            Me.Text = Programmversion + "  für " + Me.Tag.ToString()
            Return
        End If
        Dim fD As New OpenFileDialog() With {
            .FileName = BW_FileName,
            .CheckFileExists = True,
            .CheckPathExists = True,
            .DefaultExt = "*.bwxml",
            .Filter = "Bewertungs-XML-Dateien (" + BW_FileName + ")|*.bwxml|Alle Dateien (*.*)|*.*"
            }
        Dim res = fD.ShowDialog()
        If res = DialogResult.Cancel Then
            MsgBox("keine Bewertungsdaten", MsgBoxStyle.OkOnly, "Fehler")
            Me.Tag = "Demo"
        End If
        BW_FileName = fD.FileName
        Me.Text = Me.Text + "   für " + Me.Tag.ToString()
    End Sub

    Private Sub BewertungenNachKehrkartenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        FrmBewertung.Show()
    End Sub

    ''' <summary>
    ''' The status strip shows the abbreviation and team count whatever the dialog returns;
    ''' everything else runs only on OK.
    ''' </summary>
    Private Sub TsmTurnier_Click(sender As Object, e As EventArgs) Handles TsmTurnier.Click
        Try
            If UserError Then
                UserError = False
            End If
            Dim res As DialogResult = FrmVorbereitung.ShowDialog()
            Tssl_CopyR.Text = DateiKuerzel & " " & AnzahlMannschaften
            If res = DialogResult.OK Then
                ' Saving drops the loaded starter and score sets, so they must be reloaded from
                ' their files below.
                If DataChanged Then
                    TurnierSpeichernMain()
                End If
                ' The score set starts empty for a tournament without a score file yet, and
                ' evaluation stays off until one is loaded below.
                BW_FileName = Data_file_path + DateiKuerzel + ".bwxml"
                locBW_Gesamt = New Bewertung_Gesamt
                TsmAuswerten.Enabled = False
                TmErgebnisseDrucken.Enabled = False

                Me.Text = DateiKuerzel
                Starter_FileName = Data_file_path + DateiKuerzel + ".stxml"
                If My.Computer.FileSystem.FileExists(Starter_FileName) Then
                    locStarter_Gesamt = StarterGesamt.XmlDeserialize(Starter_FileName)
                    FrmStarter.MdiParent = Me
                    FrmStarter.Show()
                    ' Scoring needs a full starter list: with 12 teams required and 10 starters
                    ' loaded, the scoring item stays off.
                    If locStarter_Gesamt.Count < AnzahlMannschaften Then
                        TsmBewertung.Enabled = False
                    Else
                        TsmBewertung.Enabled = True
                    End If
                    TsmStarterlisteDrucken.Enabled = True
                    TsmTurnierQuittungen.Enabled = True
                    TsmKehrkartenDrucken.Enabled = True
                    TsmBahnkartenDrucken.Enabled = True

                    ' An existing score file turns the scoring item back on even when the starter
                    ' list is incomplete; TsmBewertung_Click checks the starter count again for
                    ' that case.
                    If My.Computer.FileSystem.FileExists(BW_FileName) Then
                        locBW_Gesamt = Bewertung_Gesamt.XmlDeserialize(BW_FileName)
                        FrmBewertung.MdiParent = Me
                        TsmBewertung.Enabled = True
                        TsmAuswerten.Enabled = True
                        TmErgebnisseDrucken.Enabled = True
                        TsmBahnkartenDrucken.Enabled = True
                    End If
                Else
                    locStarter_Gesamt = New StarterGesamt
                    TsmStarterlisteDrucken.Enabled = False
                    TsmTurnierQuittungen.Enabled = False
                    TsmKehrkartenDrucken.Enabled = False
                    TsmBahnkartenDrucken.Enabled = False

                    TsmBewertung.Enabled = False
                End If
                TsmStarter.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "noch keine Daten geladen")
        End Try
    End Sub

    ''' <summary>
    ''' The preparation form's fields are copied into PubTurnier and written to
    ''' &lt;Data_file_path&gt;&lt;abbreviation&gt;.turxml. CInt on the team and lane labels throws
    ''' on non-numeric text, and the catch reports it as a failed save. DataChanged is cleared only
    ''' when the save has succeeded.
    ''' </summary>
    Private Sub TurnierSpeichernMain()
        Try
            With PubTurnier
                .MyAnzahlMannschaften = CInt(FrmVorbereitung.LblMannschaften.Text)
                .MyAnzahlBahnen = CInt(FrmVorbereitung.LblBahnen.Text)
                .MyVeranstalter = FrmVorbereitung.TxtVeranstalter.Text
                .MyUeberschrift1 = FrmVorbereitung.txtUeber1.Text
                .MyUeberschrift2 = FrmVorbereitung.txtUeber2.Text
                .MyUeberschrift3 = FrmVorbereitung.txtUeber3.Text
                .MyUeberschrift4 = FrmVorbereitung.txtUeber4.Text
                .MyWBL = FrmVorbereitung.TxtWBL.Text
                .MyStartgeld = FrmVorbereitung.TxtStartGeld.Text
                .MySchieri = FrmVorbereitung.TxtSchieri.Text
                .MyRechenbuero = FrmVorbereitung.TxtRechenbuero.Text
                .MyDateiKuerzel = FrmVorbereitung.TxtDateiKuerzel.Text
                .MyLogoFileName = LogoFileName
                PubTurnier.XMLSerialize(Data_file_path + .MyDateiKuerzel + ".turxml")

            End With
            ' After saving, scoring and evaluation are switched off, the loaded starter set is
            ' released and the score set emptied.
            TsmBewertung.Enabled = False
            TsmAuswerten.Enabled = False
            locStarter_Gesamt = Nothing
            locBW_Gesamt = New Bewertung_Gesamt
            DataChanged = False
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "speichern nicht erfolgreich")
        End Try

    End Sub

    Private Sub TsmTurnierQuittungen_Click(sender As Object, e As EventArgs) Handles TsmTurnierQuittungen.Click
        Try

            Dim inhalt As New ClassQPrint

            inhalt.Ueberschrift1 = Ueberschrift1
            inhalt.Ueberschrift2 = Ueberschrift2
            inhalt.Ueberschrift3 = Ueberschrift3
            inhalt.Ueberschrift4 = Ueberschrift4
            inhalt.Wettbewerbsleiter = WBL
            inhalt.Schiedsrichter = Schieri
            inhalt.Rechenbuero = Rechenbuero

            Dim anzahl As Integer = AnzahlMannschaften
            Dim x As Integer
            ' Each receipt page covers up to three start numbers: with 10 teams x runs 1, 4, 7, 10,
            ' and the last page covers 10 alone. The page number
            ' comes from CInt(x / 3) + 1, giving 1, 2, 3, 4 here. With zero teams nothing is
            ' printed.
            For x = 1 To anzahl Step 3
                inhalt.Print_von_StartNr = x

                inhalt.Print_bis_StartNr = Math.Min(x + 2, anzahl)
                inhalt.Print_Seite = CInt(x / 3) + 1
                ' A new dialog is built for each page, and Cancel stops the remaining pages.
                Dim qdialog As New FrmQuittungen
                Dim res = qdialog.DialogDarstellen(inhalt)
                qdialog.Dispose()

                If res = DialogResult.Cancel Then
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TsmKehrkartenDrucken_Click(sender As Object, e As EventArgs) Handles TsmKehrkartenDrucken.Click
        Try
            Dim kkdialog As New FrmKehrkarten

            Dim Spiegel As String() = GetSpiegel(Spielplan)
            Dim inhalt As New ClassKehrPrint()

            ' The number of games comes from the first GetSpiegel entry after its first two
            ' characters.
            inhalt.PrintAnzahlSpiele = CInt(Spiegel(0).Substring(2))
            ' The checks run in order so that the later one wins: 10 or more games give 2 cards
            ' per page, 5 to 9 give 3, and fewer than 5 give 4.
            If inhalt.PrintAnzahlSpiele > 9 Then
                inhalt.PrintKKProSeite = 2
            End If
            If inhalt.PrintAnzahlSpiele < 10 Then
                inhalt.PrintKKProSeite = 3
            End If
            If inhalt.PrintAnzahlSpiele < 5 Then
                inhalt.PrintKKProSeite = 4

            End If
            ' One card per team, the page count rounded up: 7 teams at 3 per page give 7 \ 3 = 2
            ' pages plus one for the remainder, starting at numbers 1, 4 and 7.
            inhalt.PrintDINA4_Seiten = AnzahlMannschaften \ inhalt.PrintKKProSeite
            If AnzahlMannschaften Mod inhalt.PrintKKProSeite > 0 Then
                inhalt.PrintDINA4_Seiten = inhalt.PrintDINA4_Seiten + 1
            End If

            Dim x As Integer
            For x = 1 To inhalt.PrintDINA4_Seiten
                inhalt.PrintPageNr = x
                inhalt.PrintFromStartNr = (x - 1) * inhalt.PrintKKProSeite + 1
                ' The same dialog instance is reused for every page; Cancel leaves the loop, and the
                ' dialog is disposed after it.
                Dim res = kkdialog.DialogDarstellen(inhalt)

                If res = DialogResult.Cancel Then
                    Exit For
                End If
            Next
            kkdialog.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' The start list is shown in a single dialog, with no splitting into pages.
    ''' </summary>
    Private Sub TsmStarterlisteDrucken_Click(sender As Object, e As EventArgs) Handles TsmStarterlisteDrucken.Click
        Try
            Dim inhalt As New ClassStartL
            Dim startlist As New FrmDruckeStartlisteNeu
            startlist.DialogDarstellen(inhalt)
            startlist.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Once the starter window is open, its menu item is hidden; nothing in this form makes it
    ''' visible again.
    ''' </summary>
    Private Sub TsmStarter_Click(sender As Object, e As EventArgs) Handles TsmStarter.Click

        FrmStarter.MdiParent = Me
        FrmStarter.Show()
        TsmStarter.Visible = False
        TsslInfo.ForeColor = Color.Red
        TsslInfo.Text = "das Startermenü wurde in das Hauptmenü übernommen."
    End Sub

    Private Sub TsmBewertung_Click(sender As Object, e As EventArgs) Handles TsmBewertung.Click
        FrmBewertung.MdiParent = Me
        ' This check guards the case where the scoring item was enabled only because a score file
        ' exists.
        If locStarter_Gesamt.Count < AnzahlMannschaften Then
            MsgBox("Ohne vollständige Starterliste keine Bewertungen", MsgBoxStyle.Critical, "erst Startliste mit " + AnzahlMannschaften.ToString + " Startern anlegen.")
            Exit Sub
        End If
        FrmBewertung.Show()
        TsmBewertung.Visible = False
        TsslInfo.ForeColor = Color.Blue
        TsslInfo.Text = "das Bewertungsmenü wurde in das Hauptmenü übernommen."
    End Sub

    ''' <summary>
    ''' Four lane cards fit on a page, and the page count covers every game on every lane.
    ''' </summary>
    Private Sub TsmBahnkartenDrucken_Click(sender As Object, e As EventArgs) Handles TsmBahnkartenDrucken.Click
        Try
            Dim inhalt As New ClassBahnPrint
            Dim bkdialog As New FrmBahnkarten

            Dim SpieleProBahn As Integer = CInt(GetSpiegel(Spielplan)(0).Substring(2))
            Dim PrintAnzahlSpiele As Integer = SpieleProBahn * AnzahlBahnen
            ' CInt rounds half to even, so the check below adds a page whenever rounding went
            ' down: 9 games give CInt(2.25) = 2, then 8 < 9 makes 3 pages; 10 games give CInt(2.5)
            ' = 2 and also end with 3 pages; 14 give CInt(3.5) = 4, which already covers 16 cards.
            Dim PrintDINA4_Seiten As Integer = CInt(PrintAnzahlSpiele / 4)
            Dim s1 = GetPrintarray(Spielplan, "a")
            Dim s2 = GetPrintarray(Spielplan, "b")
            If PrintDINA4_Seiten * 4 < PrintAnzahlSpiele Then
                PrintDINA4_Seiten = PrintDINA4_Seiten + 1
            End If
            inhalt.PrintSeitenzahl = PrintDINA4_Seiten
            Dim x As Integer
            For x = 1 To PrintDINA4_Seiten

                ' s1 and s2 give the first game and lane for each page and must hold at least one
                ' entry per page, or the indexing throws and is reported by the catch.
                inhalt.PrintvonSpiel = s1(x - 1)
                inhalt.PrintvonBahn = s2(x - 1)
                inhalt.PrintSeitenNr = x
                Dim res = bkdialog.DialogDarstellen(inhalt)

                If res = DialogResult.Cancel Then
                    Exit For
                End If
            Next
            bkdialog.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The printer choice is made on the shared print dialog pubPD, which is disposed only when the
    ''' dialog is cancelled.
    ''' </summary>
    Public Sub TsmDrucker_Click(sender As Object, e As EventArgs) Handles TsmDrucker.Click
        If pubPD.ShowDialog() = DialogResult.Cancel Then
            pubPD.Dispose()
        End If
    End Sub
End Class
