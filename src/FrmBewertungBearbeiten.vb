' Collects the result of one game on one lane in a modal dialog, either as a new entry through
' NeueBewertungen or as a correction of an existing record through Bearbeiten. Both entry points
' fill the game and lane combo boxes from the plan string in Globales.Spielplan, show the dialog
' and then copy the mask into a BW_Daten through DatenAusMaske. Choosing a game and a lane runs
' Neubewerten, which gets the two start numbers from GetStarterBySpiegel and looks up the club
' names. Leaving a points box runs BerStockLinks or BerStockrechts, which subtract penalty points
' into the computed fields, and CalcSpielPunkte turns those fields into game points. The shared
' flag Initflag controls whether typed lane numbers are validated.
Public Class FrmBewertungBearbeiten
    ''' <summary>
    ''' Holds the record passed to Bearbeiten and is returned from it, filled from the mask on OK.
    ''' Only the edit path uses it.
    ''' </summary>
    Dim myBewertung As BW_Daten

    ''' <summary>
    ''' Shows the dialog for a new result and returns a fresh BW_Daten. On cancel its BahnNr and
    ''' SpielNr are set to 0. Because of Using Me the form is disposed when the call ends, so each
    ''' instance serves one call.
    ''' </summary>
    Public Function NeueBewertungen() As BW_Daten
        Dim myneueBewertung As New BW_Daten

        Try
            Using Me
                TxtHinweise.Visible = True
                btnOK.Enabled = False
                Me.Text = DateiKuerzel & ": neue Bewertungen mit gültiger Startnummer und SpielNr anlegen"
                btnOK.Text = "&Speichern"
                LblSpiegel.Text = "Spielplan: " & Globales.Spielplan

                Dim AnzSpieleProRunde As Integer = AnzahlMannschaften
                Dim AnzBahnen As Integer = AnzahlBahnen
                Dim locAnzSpiele As Integer

                ' now filling the startnumbers
                Dim SearchSpiegel = GetStarterBySpiegel(Globales.Spielplan, "1", "1")
                ' The number of games offered defaults to AnzahlMannschaften. If the plan table
                ' yields a string for game 1, lane 1, the count is read instead from characters 2
                ' and 3 of its fifth comma field, which GetStarterBySpiegel fills from element 0
                ' of the table.
                locAnzSpiele = AnzSpieleProRunde
                If (SearchSpiegel IsNot Nothing) Then
                    locAnzSpiele = CInt(SearchSpiegel.Split(",")(4).Substring(2, 2))
                End If

                ' ComboBox mit Spielnummer füllen
                cmBSpielnr.Items.Clear()
                ' The plan string must have a number on each side of "auf". For "4auf2" IndexOf
                ' gives 1, and the text after "auf", here 2, replaces AnzahlBahnen. For "10auf4"
                ' the index is 2 and the lane count is 4. A plan without "auf" gives -1, Substring
                ' throws, and the Catch shows the message.
                Dim seekindex As Integer = Globales.Spielplan.IndexOf("auf")
                Dim Spiele = CInt(Globales.Spielplan.Substring(0, seekindex))
                AnzBahnen = CInt(Globales.Spielplan.Substring(seekindex + 3))
                ' Str adds a leading space to positive numbers, so the items read " 1", " 2" and
                ' so on. CInt and Val later accept that space.
                For iSpiele As Integer = 0 To locAnzSpiele - 1
                    cmBSpielnr.Items.Add(Str(iSpiele + 1))
                Next
                ' Clearing the text leaves no game preselected, so the lookup in Neubewerten waits
                ' until both combo boxes hold a value.
                cmBSpielnr.Text = Nothing


                cmbBahnNr.Items.Clear()
                For iBahnen As Integer = 0 To AnzBahnen - 1
                    cmbBahnNr.Items.Add(Str(iBahnen + 1))
                Next
                cmbBahnNr.Text = Nothing


                btnOK.Visible = True
                btnOK.Enabled = True
                ' The input boxes start empty instead of the "0" set in the designer. The computed
                ' TxtStBer boxes keep "0" until a points box is left.
                TxtSpielPunkteRechts.Text = Nothing
                TxtStockPunkteRechts.Text = Nothing
                TxtSpielPunkteLinks.Text = Nothing
                TxtStockPunkteLinks.Text = Nothing
                TxtSpielstrafenLinks.Text = Nothing
                TxtSpielstrafenRechts.Text = Nothing
                ' Initflag set to False lets CmbBahnNr_TextChanged validate typed lane numbers
                ' while the dialog is open.
                Initflag = False
                ' ShowDialog blocks until a button handler sets DialogResult and closes the form.
                Me.ShowDialog()
                If Me.DialogResult = DialogResult.OK Then
                    ' DatenAusMaske writes into the record only when UserError is False. Otherwise
                    ' it beeps, and the record keeps its defaults.
                    Call DatenAusMaske(myneueBewertung)
                Else
                    ' Vorgang wurde abgebrochen 
                    myneueBewertung.BahnNr = 0
                    myneueBewertung.SpielNr = 0
                End If
                ' The value is returned inside Using, so the form is disposed after the value has
                ' been taken.
                Return myneueBewertung
            End Using

        Catch ex As Exception
            ' Any exception, such as a malformed plan string or an empty points box, ends in this
            ' message box. The caller receives game number 0, as on cancel, so no half-filled
            ' record is added.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Fehlende Daten")
            myneueBewertung.SpielNr = 0
            Me.Close()
            Return myneueBewertung
        End Try
    End Function

    ''' <summary>
    ''' Shows an existing record for correction and returns it. OK overwrites its fields from the
    ''' mask. Cancel leaves them and adds 100 to SpielNr, so a cancelled edit returns a game number
    ''' 100 higher than the one passed in.
    ''' </summary>
    Public Function Bearbeiten(locBW_select As BW_Daten) As BW_Daten
        Try
            Using Me
                myBewertung = locBW_select
                TxtHinweise.Visible = False
                Me.Text = DateiKuerzel & " bestehende Bewertung bearbeiten/überschreiben"
                btnOK.Text = "Überschreiben"
                btnOK.Visible = True
                btnOK.Enabled = True
                LblSpiegel.Text = "Spielplan: " & Globales.Spielplan

                ' Combobox mit Spielnummern füllen
                cmBSpielnr.Items.Clear()
                ' The counts are parsed as in NeueBewertungen: the games from the table's first
                ' entry ("SP12" gives 12), the lanes from the number after "auf".
                For iSpiele As Integer = 0 To CInt(GetStarterBySpiegel(Globales.Spielplan, "1", "1").Split(",")(4).Substring(2)) - 1
                    cmBSpielnr.Items.Add(Str(iSpiele + 1))
                Next
                ' Combobox mit Bahnnummern füllen
                cmbBahnNr.Items.Clear()
                For iBahnen As Integer = 0 To CInt(Globales.Spielplan.Substring(Globales.Spielplan.IndexOf("auf") + 3)) - 1
                    cmbBahnNr.Items.Add(Str(iBahnen + 1))
                Next
                ' DatenInMaske fills the input boxes with the stored stock points, which are the
                ' net values saved from TxtStBer. The penalty boxes are left as they are.
                Call DatenInMaske(locBW_select)
                ' Copying into the computed boxes lets CalcSpielPunkte rebuild the game points
                ' without a Leave event. Game penalties are not stored, so what the rebuilt points
                ' exceed the stored ones by goes into the penalty boxes, and the second pass gives
                ' the stored points again; for example, stored 12 to 9 with -1 and 0 gives 3 and 0.
                TxtStBerRechts.Text = TxtStockPunkteRechts.Text
                TxtStBerLinks.Text = TxtStockPunkteLinks.Text
                Call CalcSpielPunkte()
                TxtSpielstrafenLinks.Text = (CInt(TxtSpielPunkteLinks.Text) - locBW_select.SpielPunkteLinks).ToString
                TxtSpielstrafenRechts.Text = (CInt(TxtSpielPunkteRechts.Text) - locBW_select.SpielPunkteRechts).ToString
                Call CalcSpielPunkte()
                ' Neubewerten has turned saving off for this already scored game; here it is the
                ' record being corrected.
                btnOK.Enabled = True
                ' Club names are looked up from the start-number labels that DatenInMaske has just
                ' filled.
                LblVereinsNameLinks.Text = Globales.GetVerein4StarterNr(LblStartNrLinks.Text)
                LblVereinsnameRechts.Text = Globales.GetVerein4StarterNr(LblStartNrRechts.Text)
                TxtHinweise.Text = "Hinweis: die Bewertung für dieses Spiel auf dieser Bahn wurde bereits erstellt. Bitte prüfen, ob die Angaben aus den Kehrkarten übereinstimmen. Wenn ja, dann mit Abbrechen bestätigen -oder die Daten mit den berichtigen Werten überschreiben."
                TxtHinweise.Visible = True
                Me.ShowDialog()
                If Me.DialogResult = DialogResult.OK Then
                    Call DatenAusMaske(myBewertung)
                Else
                    ' Vorgang wurde abgebrochen
                    myBewertung.SpielNr += 100
                End If
                Return myBewertung
            End Using
        Catch ex As Exception
            ' The Catch returns myBewertung as it stands, which may be unchanged or partly
            ' overwritten.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Fehler !! ")

            Return myBewertung
        End Try
    End Function 'Bearbeiten

    ''' <summary>
    ''' Copies a record into the mask: start numbers into the labels, game and lane into the combo
    ''' texts, and stock and game points into the boxes. No penalty box is set here.
    ''' </summary>
    Private Sub DatenInMaske(Bewertung As BW_Daten)
        LblStartNrLinks.Text = Bewertung.StartNrLinks.ToString
        cmBSpielnr.Text = Bewertung.SpielNr.ToString
        cmbBahnNr.Text = Bewertung.BahnNr.ToString
        TxtStockPunkteLinks.Text = Bewertung.StockPunkteLinks.ToString
        TxtSpielPunkteLinks.Text = Bewertung.SpielPunkteLinks.ToString

        LblStartNrRechts.Text = Bewertung.StartNrRechts.ToString
        TxtStockPunkteRechts.Text = Bewertung.StockPunkteRechts.ToString
        TxtSpielPunkteRechts.Text = Bewertung.SpielPunkteRechts.ToString

    End Sub 'Datenübernahme

    ''' <summary>
    ''' Reads the mask back into the record. Stock points are taken from the computed TxtStBer
    ''' boxes, so penalty points are already subtracted, and game points already include game
    ''' penalties. CInt throws on an empty or non-numeric box, and the calling function's Catch
    ''' handles that. When UserError is True nothing is written.
    ''' </summary>
    Private Sub DatenAusMaske(Bewertung As BW_Daten)
        If UserError = False Then
            ' CInt accepts the leading space that Str puts into the left start-number label.
            Bewertung.StartNrLinks = CInt(LblStartNrLinks.Text)
            Bewertung.BahnNr = CInt(cmbBahnNr.Text)
            Bewertung.SpielNr = CInt(cmBSpielnr.Text)

            Bewertung.SpielPunkteLinks = CInt(TxtSpielPunkteLinks.Text)
            Bewertung.StockPunkteLinks = CInt(TxtStBerLinks.Text)

            Bewertung.StartNrRechts = CInt(LblStartNrRechts.Text)
            Bewertung.SpielPunkteRechts = CInt(TxtSpielPunkteRechts.Text)
            Bewertung.StockPunkteRechts = CInt(TxtStBerRechts.Text)
        Else
            Beep()
        End If

    End Sub ' DatenAusMaske

    ''' <summary>
    ''' The designer also gives this button DialogResult Cancel. Closing the form here makes
    ''' ShowDialog return.
    ''' </summary>
    Private Sub Btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' btnOK has no DialogResult in the designer, so setting OK here is what makes the callers run
    ''' DatenAusMaske.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' A new game or lane selection, or typing in the game box, triggers a fresh lookup of the two
    ''' teams.
    ''' </summary>
    Private Sub CmbSpielnr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmBSpielnr.SelectedIndexChanged, cmbBahnNr.SelectedIndexChanged, cmBSpielnr.TextChanged
        Neubewerten()
    End Sub

    ''' <summary>
    ''' Normalises a typed lane through Val, so "3x" becomes "3". A result of "0" (also what
    ''' non-numeric text gives) or a number above AnzahlBahnen is cleared and a hint is shown.
    ''' Clearing sets the text to Nothing, which the guard skips when the event is raised again.
    ''' </summary>
    Private Sub CmbBahnNr_TextChanged(sender As Object, e As EventArgs) Handles cmbBahnNr.TextChanged
        If Not Initflag And cmbBahnNr.Text <> Nothing Then
            cmbBahnNr.Text = Val(cmbBahnNr.Text).ToString
            If cmbBahnNr.Text = "0" Or Val(cmbBahnNr.Text) > AnzahlBahnen Then
                cmbBahnNr.Text = Nothing
                TxtHinweise.Visible = True
                TxtHinweise.Text = "ungültiger Wert für die Bahnnummer"
            Else
                Call Neubewerten()
            End If
        End If

    End Sub

    Private Sub CmBSpielnr_TextChanged(sender As Object, e As EventArgs)
        If Not Initflag And cmBSpielnr.Text <> Nothing Then

            Dim locStarterNr As Integer
            Dim locStartpl As String = GetStarterBySpiegel(Globales.Spielplan, "1", "1")
            locStarterNr = CInt(locStartpl.Split(",")(4).Substring(2))
            cmBSpielnr.Text = Val(cmBSpielnr.Text).ToString
            If cmBSpielnr.Text = Nothing Or cmBSpielnr.Text = "0" Or Val(cmBSpielnr.Text) > locStarterNr Then
                cmBSpielnr.Text = Nothing
                TxtHinweise.Visible = True
                TxtHinweise.Text = "ungültiger Wert für die Spielnummer"
            Else
                Call Neubewerten()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Looks up both teams for the chosen game and lane and shows their start numbers, their clubs
    ''' and the team sitting out. If FrmBewertung already holds a result for this pair, saving is
    ''' disabled and that result is loaded for viewing.
    ''' </summary>
    Private Sub Neubewerten()
        ' Neue Ermittlung der Bewertung aufgrund der Eingabe von Spielnummer und Bahnnummer
        Dim Starterstring() As String
        Dim locstarter As String
        locstarter = Nothing
        TxtHinweise.Visible = False
        ' Comparing with Nothing compares with an empty string, so this is true only when both
        ' combo texts are non-empty.
        If cmBSpielnr.Text > Nothing And cmbBahnNr.Text > Nothing Then
            Try
                TxtHinweise.Text = "Die Startnummer und der Verein werden aus dem Spielplan und der Startliste ermittelt."
                TxtHinweise.Visible = True
                ' Saving stays disabled until a lane with two starters is found.
                btnOK.Enabled = False
                ' The result has five comma-separated fields: left start number, right start
                ' number, the team sitting out, one further entry, and element 0 of the table.
                locstarter = GetStarterBySpiegel(Globales.Spielplan, cmBSpielnr.Text, cmbBahnNr.Text)
                ' A string of 19 characters or more is treated as a bad table entry, and the
                ' dialog shows an error and closes. An unsupported plan returns Nothing, so Length
                ' throws and the Catch below shows the message and closes the dialog.
                If locstarter.Length < 19 Then
                    Starterstring = locstarter.Split(",")
                    ' An empty start number ("-" in "8auf3") on either side means this lane is
                    ' not used in this game.
                    If Starterstring(0) = "" Or Starterstring(1) = "" Or Starterstring(0) = "-" Then
                        TxtHinweise.Text = "bei dem aktuellem Spiel ist die gewählte Bahn unbesetzt" & vbNewLine
                        TxtHinweise.Visible = True

                    Else
                        btnOK.Enabled = True
                        ' Str adds a leading space, so the left label reads for example " 7",
                        ' while the right label holds the field unchanged.
                        LblStartNrLinks.Text = Str(Starterstring(0))

                        LblStartNrRechts.Text = Starterstring(1)

                        LblVereinsNameLinks.Text = Globales.GetVerein4StarterNr(LblStartNrLinks.Text)
                        LblVereinsnameRechts.Text = Globales.GetVerein4StarterNr(LblStartNrRechts.Text)
                        LblAussetzer.Text = "Aussetzer hat Mannschaft " & Starterstring(2)
                        ' Only the "10auf4" and "8auf3" plans use the fourth field as a second
                        ' team sitting out, and only when that field is not empty.
                        If Globales.Spielplan = "10auf4" Or Globales.Spielplan = "8auf3" Then
                            If Starterstring(3) > Nothing Then
                                LblAussetzer.Text += " und " + Starterstring(3)
                            End If
                        End If
                        ' SucheSpielundBahn and Get_BW receive the raw combo texts, including any
                        ' leading space from Str.
                        If FrmBewertung.SucheSpielundBahn(cmBSpielnr.Text, cmbBahnNr.Text) Then
                            ' An existing result cannot be saved again from the new-entry dialog;
                            ' corrections go through Bearbeiten.
                            btnOK.Enabled = False
                            TxtHinweise.Text += "Bewertung besteht bereits." + vbNewLine + " Überprüfen Sie die Kehrkarten." + vbNewLine + "Abbruch, und bei Bedarf Datensatz BEARBEITEN wählen."
                            TxtHinweise.Visible = True
                            TxtSpielPunkteRechts.Text = Nothing
                            TxtStockPunkteRechts.Text = Nothing
                            TxtSpielPunkteLinks.Text = Nothing
                            TxtStrafPunkteLinks.Text = ""
                            TxtStrafPunkteRechts.Text = ""

                            TxtSpielstrafenLinks.Text = Nothing
                            TxtSpielstrafenRechts.Text = Nothing
                            DatenInMaske(FrmBewertung.Get_BW(cmBSpielnr.Text, cmbBahnNr.Text))

                        End If
                    End If
                Else
                    ' The title of the message box shows the looked-up string itself.
                    MsgBox("Fehler bei Spiegel", MsgBoxStyle.Critical, locstarter)
                    Me.Close()
                    Exit Sub

                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, locstarter)
                Me.Close()
            End Try
        Else
            ' With the game or the lane missing, all points boxes are emptied so that no values
            ' from a previous lookup remain.
            TxtSpielPunkteRechts.Text = Nothing
            TxtStockPunkteRechts.Text = Nothing
            TxtSpielPunkteLinks.Text = Nothing
            TxtStrafPunkteLinks.Text = Nothing
            TxtStrafPunkteRechts.Text = Nothing

            TxtSpielstrafenLinks.Text = Nothing
            TxtSpielstrafenRechts.Text = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Builds the start-list string for one game and lane from the table Spiegel_ plus the plan
    ''' name. Each lane takes four table slots (five for "10auf4", seven for "8auf3"), each game
    ''' takes one block of lanes times slots, and slot 0 is read on every call. The fields are
    ''' joined as base, base+1, base+2, base-1 (base+3 for "10auf4" and "8auf3") and slot 0.
    ''' Example: "4auf2", game 2, lane 2 gives base = 1*8 + 1*4 + 1 = 13, so slots 13, 14, 15, 12
    ''' and 0 are joined.
    ''' </summary>
    Private Function GetStarterBySpiegel(Spielplan As String, Spielnr As String, BahnNr As String) As String
        Dim SpiegelArray() As String
        Dim Basis As Integer

        Select Case Spielplan
            ' With one lane, BahnNr is not used. For game 3 the base is 9, so slots 9, 10, 11, 8
            ' and 0 are read.
            Case "2auf1"

                Basis = (CInt(Spielnr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_2auf1(Basis), ",", Spiegel_2auf1(Basis + 1), ",", Spiegel_2auf1(Basis + 2), ",", Spiegel_2auf1(Basis - 1), ",", Spiegel_2auf1(0)}

            Case "3auf1"
                Basis = (CInt(Spielnr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_3auf1(Basis), ",", Spiegel_3auf1(Basis + 1), ",", Spiegel_3auf1(Basis + 2), ",", Spiegel_3auf1(Basis - 1), ",", Spiegel_3auf1(0)}

            Case "4auf2"
                Basis = (CInt(Spielnr) - 1) * 8 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_4auf2(Basis), ",", Spiegel_4auf2(Basis + 1), ",", Spiegel_4auf2(Basis + 2), ",", Spiegel_4auf2(Basis - 1), ",", Spiegel_4auf2(0)}

            Case "5auf2"
                Basis = (CInt(Spielnr) - 1) * 8 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_5auf2(Basis), ",", Spiegel_5auf2(Basis + 1), ",", Spiegel_5auf2(Basis + 2), ",", Spiegel_5auf2(Basis - 1), ",", Spiegel_5auf2(0)}

            Case "6auf3"
                Basis = (CInt(Spielnr) - 1) * 12 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_6auf3(Basis), ",", Spiegel_6auf3(Basis + 1), ",", Spiegel_6auf3(Basis + 2), ",", Spiegel_6auf3(Basis - 1), ",", Spiegel_6auf3(0)}

            Case "7auf3"
                Basis = (CInt(Spielnr) - 1) * 12 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_7auf3(Basis), ",", Spiegel_7auf3(Basis + 1), ",", Spiegel_7auf3(Basis + 2), ",", Spiegel_7auf3(Basis - 1), ",", Spiegel_7auf3(0)}

            Case "8auf3"
                Basis = (CInt(Spielnr) - 1) * 21 + (CInt(BahnNr) - 1) * 7 + 1
                SpiegelArray = {Spiegel_8auf3(Basis), ",", Spiegel_8auf3(Basis + 1), ",", Spiegel_8auf3(Basis + 2), ",", Spiegel_8auf3(Basis + 3), ",", Spiegel_8auf3(0)}

            Case "8auf4"
                Basis = (CInt(Spielnr) - 1) * 16 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_8auf4(Basis), ",", Spiegel_8auf4(Basis + 1), ",", Spiegel_8auf4(Basis + 2), ",", Spiegel_8auf4(Basis - 1), ",", Spiegel_8auf4(0)}

            Case "9auf4"
                Basis = (CInt(Spielnr) - 1) * 16 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_9auf4(Basis), ",", Spiegel_9auf4(Basis + 1), ",", Spiegel_9auf4(Basis + 2), ",", Spiegel_9auf4(Basis - 1), ",", Spiegel_9auf4(0)}

            Case "10auf4"
                ' Here there are five slots per lane and 20 per game. Game 1, lane 2 gives base 6
                ' and reads slots 6, 7, 8, 9 and 0.
                Basis = (CInt(Spielnr) - 1) * 20 + (CInt(BahnNr) - 1) * 5 + 1
                SpiegelArray = {Spiegel_10auf4(Basis), ",", Spiegel_10auf4(Basis + 1), ",", Spiegel_10auf4(Basis + 2), ",", Spiegel_10auf4(Basis + 3), ",", Spiegel_10auf4(0)}

            Case "10auf5"
                Basis = (CInt(Spielnr) - 1) * 20 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_10auf5(Basis), ",", Spiegel_10auf5(Basis + 1), ",", Spiegel_10auf5(Basis + 2), ",", Spiegel_10auf5(Basis - 1), ",", Spiegel_10auf5(0)}

            Case "11auf5"
                Basis = (CInt(Spielnr) - 1) * 20 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_11auf5(Basis), ",", Spiegel_11auf5(Basis + 1), ",", Spiegel_11auf5(Basis + 2), ",", Spiegel_11auf5(Basis - 1), ",", Spiegel_11auf5(0)}

            Case "12auf6"
                Basis = (CInt(Spielnr) - 1) * 24 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_12auf6(Basis), ",", Spiegel_12auf6(Basis + 1), ",", Spiegel_12auf6(Basis + 2), ",", Spiegel_12auf6(Basis - 1), ",", Spiegel_12auf6(0)}

            Case "13auf6"
                Basis = (CInt(Spielnr) - 1) * 24 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_13auf6(Basis), ",", Spiegel_13auf6(Basis + 1), ",", Spiegel_13auf6(Basis + 2), ",", Spiegel_13auf6(Basis - 1), ",", Spiegel_13auf6(0)}

            Case "14auf7"
                Basis = (CInt(Spielnr) - 1) * 28 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_14auf7(Basis), ",", Spiegel_14auf7(Basis + 1), ",", Spiegel_14auf7(Basis + 2), ",", Spiegel_14auf7(Basis - 1), ",", Spiegel_14auf7(0)}

            Case "15auf7"
                Basis = (CInt(Spielnr) - 1) * 28 + (CInt(BahnNr) - 1) * 4 + 1
                SpiegelArray = {Spiegel_15auf7(Basis), ",", Spiegel_15auf7(Basis + 1), ",", Spiegel_15auf7(Basis + 2), ",", Spiegel_15auf7(Basis - 1), ",", Spiegel_15auf7(0)}

            ' An unsupported plan writes a hint and returns Nothing. NeueBewertungen checks for
            ' Nothing; in Neubewerten the missing string leads into its Catch.
            Case Else
                TxtHinweise.Text = Spielplan & " wird nicht unterstützt"
                Return Nothing
        End Select


        Return String.Concat(SpiegelArray)

    End Function

    ''' <summary>
    ''' TxtHinweise serves as a shared hint area. The hover and leave handlers below only change its
    ''' text and visibility and do no calculation.
    ''' </summary>
    Private Sub LblStrafpunkte_MouseLeave(sender As Object, e As EventArgs) Handles LblStrafPunkteLinks.MouseLeave, TxtStrafPunkteLinks.MouseLeave, LblStrafPunkteRechts.MouseLeave
        TxtHinweise.Visible = False
    End Sub

    Private Sub TxtStockPunkteLinks_MouseHover(sender As Object, e As EventArgs) Handles LblStockPunkteLinks.MouseHover, TxtStockPunkteLinks.MouseHover, LblStockPunkteRechts.MouseHover
        TxtHinweise.Text = "Aus den Eingaben der Stockpunkte werden die Spielpunkte automatisch berechnet."
        TxtHinweise.Visible = True
    End Sub

    Private Sub LblStrafpunkte_MouseHover(sender As Object, e As EventArgs) Handles LblStrafPunkteLinks.MouseHover, TxtStrafPunkteLinks.MouseHover, LblStrafPunkteRechts.MouseHover, TxtStrafPunkteRechts.MouseHover
        TxtHinweise.Text = "Strafpunkte werden von den Stockpunkten abgezogen." + vbNewLine + "Bei < 0 wird das negative Ergebnis gespeichert." + vbNewLine + "Strafen mit Spielpunkten werden gesondert in die Berechnung einbezogen."
        TxtHinweise.Visible = True
    End Sub

    Private Sub Hinweis_Strafpunkte(sender As Object, e As EventArgs) Handles TxtSpielstrafenRechts.MouseHover, TxtSpielstrafenLinks.MouseHover, LblSpielStrafenLinks.MouseMove, LblSpielStrafenRechts.MouseHover
        TxtHinweise.Text = "Spielstrafpunkte werden von Spielpunkten abgezogen. Auch negative Beträge gehen in die Endbewertung ein."
        TxtHinweise.Visible = True
    End Sub

    Private Sub Hinweis_berechnete_Felder(sender As Object, e As EventArgs) Handles TxtSpielPunkteLinks.MouseHover, LblSpielPunkteLinks.MouseHover, LblStockPunkteBerechnetLLinks.MouseHover,
TxtStBerLinks.MouseHover, TxtStBerRechts.MouseHover, LblStockPunkteBerechnetRechts.MouseHover, TxtSpielPunkteRechts.MouseHover, LblSpielPunkteRechts.MouseHover
        TxtHinweise.Text = "Aus den Eingaben werden diese Felder berechnet, die in die Gesamtrechnung eingehen."
        TxtHinweise.Visible = True
    End Sub

    ''' <summary>
    ''' Keeps penalty points numeric. A non-empty text that differs from its Val form, such as "2a",
    ''' beeps and is replaced by "2". A minus sign stays, since Val("-2") gives -2. Setting Text
    ''' raises the event again, and that second pass finds the text already normalised.
    ''' </summary>
    Private Sub TxtStrafPLinks_TextChanged(sender As Object, e As EventArgs) Handles TxtStrafPunkteLinks.TextChanged
        If TxtStrafPunkteLinks.Text <> Nothing Or TxtStrafPunkteLinks.Text = "0" Then
            If TxtStrafPunkteLinks.Text <> Val(TxtStrafPunkteLinks.Text).ToString Then
                Beep()
                TxtStrafPunkteLinks.Text = Val(TxtStrafPunkteLinks.Text).ToString
            End If


        End If
    End Sub

    ''' <summary>
    ''' Applies the same normalising rule to the right-hand penalty points.
    ''' </summary>
    Private Sub TxtStrafPRechts_TextChanged(sender As Object, e As EventArgs) Handles TxtStrafPunkteRechts.TextChanged
        If TxtStrafPunkteRechts.Text <> Nothing Or TxtStrafPunkteRechts.Text = "0" Then
            If TxtStrafPunkteRechts.Text <> Val(TxtStrafPunkteRechts.Text).ToString Then
                Beep()
                TxtStrafPunkteRechts.Text = Val(TxtStrafPunkteRechts.Text).ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' While typing, checks the sum of both stock-point boxes against 24. For example, 15 left and
    ''' 12 right give 27, so the box turns red and the hint appears. Empty text and "0" skip all
    ''' checks, and the colour is reset to white on every change.
    ''' </summary>
    Private Sub TxtStockPunkteLinks_TextChanged(sender As Object, e As EventArgs) Handles TxtStockPunkteLinks.TextChanged
        TxtStockPunkteLinks.BackColor = Color.White
        If Not (TxtStockPunkteLinks.Text = Nothing Or TxtStockPunkteLinks.Text = "0") Then

            If Val(TxtStockPunkteLinks.Text) + Val(TxtStockPunkteRechts.Text) > 24 Then
                Beep()

                TxtStockPunkteLinks.BackColor = Color.Red
                TxtHinweise.Text = "Es sind max. 24 Stockpunkte möglich"
                TxtHinweise.Visible = True
            End If
            If TxtStockPunkteLinks.Text <> Val(TxtStockPunkteLinks.Text).ToString Then
                Beep()
                TxtStockPunkteLinks.Text = Val(TxtStockPunkteLinks.Text).ToString
            End If


        End If
    End Sub

    ''' <summary>
    ''' Works like the left handler, but when the sum exceeds 24 it returns before normalising the
    ''' text, so an entry over the limit is not rewritten here. Otherwise it replaces the hint text
    ''' with the 24-point rule without making the hint visible.
    ''' </summary>
    Private Sub TxtStockPunkteRechts_TextChanged(sender As Object, e As EventArgs) Handles TxtStockPunkteRechts.TextChanged
        TxtStockPunkteRechts.BackColor = Color.White


        If Not (TxtStockPunkteRechts.Text = Nothing Or TxtStockPunkteRechts.Text = "0") Then

            ' Regeln seit Okt 2022 auswerten
            If Val(TxtStockPunkteLinks.Text) + Val(TxtStockPunkteRechts.Text) > 24 Then
                Beep()

                TxtStockPunkteRechts.BackColor = Color.Red

                TxtHinweise.Text = "Es sind max. 24 Stockpunkte möglich"

                Exit Sub
            Else
                TxtHinweise.Text = "Aus den Eingaben der Stockpunkte werden die Spielpunkte automatisch berechnet. Gemäß Regel ab Okt 2022 sind pro Spiel max. 6*4 = 24 Punkte möglich."
            End If
            If TxtStockPunkteRechts.Text <> Val(TxtStockPunkteRechts.Text).ToString Then
                Beep()
                TxtStockPunkteRechts.Text = Val(TxtStockPunkteRechts.Text).ToString
            End If

        End If
    End Sub
    ''' <summary>
    ''' Runs when the focus leaves any left input box. It marks stock points above 24 in red, then
    ''' sets the net stock points to stock minus penalty, for example 14 - 2 = 12. If either box is
    ''' empty, the stock text is copied unchanged. A non-numeric value makes CInt throw, which shows
    ''' "nur Ziffern erlaubt!", and CalcSpielPunkte still runs afterwards.
    ''' </summary>
    Private Sub BerStockLinks(sender As Object, e As EventArgs) Handles TxtStockPunkteLinks.Leave, TxtStrafPunkteLinks.Leave, TxtSpielstrafenLinks.Leave
        Try

            If Val(TxtStockPunkteLinks.Text) > 24 Then
                Beep()
                TxtStockPunkteLinks.ForeColor = Color.Red

                TxtHinweise.Text = "Bei 6 Kehren sind max. 24 Punkte möglich!"
            Else
                TxtStockPunkteLinks.ForeColor = Color.Black
            End If

            TxtStBerLinks.Text = TxtStockPunkteLinks.Text

            If TxtStrafPunkteLinks.Text <> Nothing And TxtStockPunkteLinks.Text <> Nothing Then
                TxtStBerLinks.Text = (CInt(TxtStockPunkteLinks.Text) - CInt(TxtStrafPunkteLinks.Text)).ToString
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "nur Ziffern erlaubt!")
        End Try


        Call CalcSpielPunkte()
    End Sub

    ''' <summary>
    ''' Right-hand counterpart of BerStockLinks, run on leaving any right input box. The red mark,
    ''' the subtraction and the call to CalcSpielPunkte follow the same steps.
    ''' </summary>
    Private Sub BerStockrechts(sender As Object, e As EventArgs) Handles TxtSpielstrafenRechts.Leave, TxtStrafPunkteRechts.Leave, TxtStockPunkteRechts.Leave
        If Val(TxtStockPunkteRechts.Text) > 24 Then
            Beep()
            TxtStockPunkteRechts.ForeColor = Color.Red

            TxtHinweise.Text = "Bei 6 Kehren sind max. 24 Punkte möglich!"
        Else
            TxtStockPunkteRechts.ForeColor = Color.Black
        End If

        TxtStBerRechts.Text = TxtStockPunkteRechts.Text

        Try
            If TxtStrafPunkteRechts.Text <> Nothing And TxtStockPunkteRechts.Text <> Nothing Then
                TxtStBerRechts.Text = (CInt(TxtStockPunkteRechts.Text) - CInt(TxtStrafPunkteRechts.Text)).ToString
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "nur Ziffern erlaubt!")
        End Try
        Call CalcSpielPunkte()
    End Sub

    ''' <summary>
    ''' Awards game points from the net stock points: the higher side gets 2, a tie gives 1 each,
    ''' and the lower side gets 0. Game penalties are then subtracted and may make a result
    ''' negative; for example, 12 to 9 with 3 game penalties on the left gives -1 and 0. While
    ''' either net box is empty nothing changes. The save button is left as Neubewerten set it.
    ''' </summary>
    Private Sub CalcSpielPunkte()
        If TxtStBerRechts.Text > Nothing And TxtStBerLinks.Text > Nothing Then
            ' The three comparisons exclude each other, so exactly one of them sets both boxes.
            If Val(TxtStBerRechts.Text) > Val(TxtStBerLinks.Text) Then
                TxtSpielPunkteLinks.Text = "0"
                TxtSpielPunkteRechts.Text = "2"
            End If
            If Val(TxtStBerRechts.Text) = Val(TxtStBerLinks.Text) Then
                TxtSpielPunkteLinks.Text = "1"
                TxtSpielPunkteRechts.Text = "1"
            End If
            If Val(TxtStBerRechts.Text) < Val(TxtStBerLinks.Text) Then
                TxtSpielPunkteLinks.Text = "2"
                TxtSpielPunkteRechts.Text = "0"
            End If
            ' Strafpunkte abziehen
            Try
                If TxtSpielstrafenRechts.Text <> "" Then
                    ' The penalty box accepts up to two characters, and text that is no number
                    ' makes CInt throw.
                    TxtSpielPunkteRechts.Text = (CInt(TxtSpielPunkteRechts.Text) - CInt(TxtSpielstrafenRechts.Text)).ToString
                End If
                If TxtSpielstrafenLinks.Text <> "" Then
                    TxtSpielPunkteLinks.Text = (CInt(TxtSpielPunkteLinks.Text) - CInt(TxtSpielstrafenLinks.Text)).ToString
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "nur Ziffern erlaubt!")
            End Try

        End If
    End Sub

    Private Sub TxtStockPunkteRechts_MouseHover(sender As Object, e As EventArgs) Handles TxtStockPunkteRechts.MouseHover
    End Sub
End Class
