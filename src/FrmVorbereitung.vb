' Lets the user define a tournament's organiser, four headings, officials, file prefix, entry fee,
' team and lane counts and two logos, and moves these values between the controls, module-level
' globals and the shared PubTurnier object. On load the form shows defaults (9 teams on 4 lanes)
' when PubTurnier has no file prefix; otherwise DatenInMaske fills it from PubTurnier.
' BtnLaden_Click replaces PubTurnier from a .turxml file and refills the form the same way.
' TurnierSpeichern and BtnOK_Click copy the controls back into PubTurnier; TurnierSpeichern also
' writes the XML file and sets Data_file_path. Logos are read from Data_file_path plus a bare file
' name, so the logo import handlers offer to copy the picked image into that folder.
Option Explicit On

''' <summary>
''' The controls and their fixed list items come from the designer half: teams "2" to "15" and lanes
''' "1" to "7". A list index is therefore the count minus 2 for teams and the count minus 1 for
''' lanes.
''' </summary>
Public Class FrmVorbereitung

    '############# FrmVorbereitung_Load. #####################################
    Private Sub FrmVorbereitung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Comparing a string with Nothing is also true for an empty string. A tournament without a
        ' file prefix therefore counts as new and gets the module-level defaults instead of its
        ' own data.
        If PubTurnier.MyDateiKuerzel = Nothing Then
            TxtVeranstalter.Text = Veranstalter
            txtUeber1.Text = Ueberschrift1
            txtUeber2.Text = Ueberschrift2
            txtUeber3.Text = Ueberschrift3
            txtUeber4.Text = Ueberschrift4
            TxtWBL.Text = WBL
            TxtSchieri.Text = Schieri
            TxtRechenbuero.Text = Rechenbuero
            TxtDateiKuerzel.Text = DateiKuerzel

            ' The global counts are set before the selection because the selection handlers
            ' overwrite them again from the labels.
            AnzahlMannschaften = 9 : AnzahlBahnen = 4
            ' Index 7 is item "9" because the team list starts at 2. Setting it fires the team
            ' handler, which already picks lane index 3 ("4") and sets Spielplan to "9auf4".
            ListMannschaften.SelectedIndex = AnzahlMannschaften - 2
            ListBahnen.SelectedIndex = AnzahlBahnen - 1
            ' The selection handlers have just turned both lists white, so they are tinted again
            ' here to mark them as mandatory until the user picks a value.
            ListBahnen.BackColor = Color.LightSalmon
            ListMannschaften.BackColor = Color.LightSalmon

        Else
            '### aktuelle oder gelesene Daten anzeigen
            DatenInMaske(PubTurnier)
        End If
        ' Filling the boxes and lists above ran change handlers that set DataChanged. It is
        ' cleared last so the freshly shown data counts as unchanged.
        DataChanged = False
    End Sub

    '############# Auswahl Anzahl Mannschaften. #################################
    Private Sub ListMannschaften_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListMannschaften.SelectedIndexChanged
        ' Runs on every index change, including those made in code by the load path and
        ' DatenInMaske, not only on user clicks.
        LblMannschaften.Text = ListMannschaften.SelectedItem.ToString()
        ListMannschaften.BackColor = Color.White

        ' Suggests a lane count for the chosen team count by selecting a lane index, e.g. 11 teams
        ' → index 4 → 5 lanes. The lane handler fires from inside this one and updates LblBahnen
        ' before the lines after the Select run. The user can still pick another lane count
        ' afterwards.
        Select Case LblMannschaften.Text
            Case "2"
                ListBahnen.SelectedIndex = 0
                TxtKommentar.Text = "Bei 2 Mannschaften nur 1 Bahn"
            Case "3"
                ListBahnen.SelectedIndex = 0
                TxtKommentar.Text = "Bei 3 Mannschaften nur 1 Bahn"
            Case "4"
                ListBahnen.SelectedIndex = 1
                TxtKommentar.Text = "Bei 4 Mannschaften 2 Bahnen"
            Case "5"
                ListBahnen.SelectedIndex = 1
                TxtKommentar.Text = "Bei 5 Mannschaften 2 Bahnen"
            Case "6"
                ListBahnen.SelectedIndex = 2
                TxtKommentar.Text = "Bei 6 Mannschaften 3 Bahnen"
            Case "7"
                ListBahnen.SelectedIndex = 2
                TxtKommentar.Text = "Bei 7 Mannschaften 3 Bahnen"
            Case "8"
                ListBahnen.SelectedIndex = 3
                TxtKommentar.Text = "Bei 8 Mannschaften 3 oder 4 Bahnen"
            Case "9"
                ListBahnen.SelectedIndex = 3
                TxtKommentar.Text = "Bei 9 Mannschaften 4 Bahnen"
            Case "10"
                ListBahnen.SelectedIndex = 4
                TxtKommentar.Text = "Bei 10 Mannschaften 4 oder 5 Bahnen"
            Case "11"
                ListBahnen.SelectedIndex = 4
                TxtKommentar.Text = "Bei 11 Mannschaften 5 Bahnen"
            Case "12"
                ListBahnen.SelectedIndex = 5
                TxtKommentar.Text = "Bei 12 Mannschaften 6 Bahnen"
            Case "13"
                ListBahnen.SelectedIndex = 5
                TxtKommentar.Text = "Bei 13 Mannschaften 6 Bahnen"
            Case "14"
                ListBahnen.SelectedIndex = 6
                TxtKommentar.Text = "Bei 14 Mannschaften 7 Bahnen"
            Case "15"
                ListBahnen.SelectedIndex = 6
                TxtKommentar.Text = "Bei 15 Mannschaften 7 Bahnen"
            ' Only reached if the label holds text outside the list items 2 to 15.
            Case Else
                ListBahnen.SelectedIndex = 3
                TxtKommentar.Text = "ungültige Auswahl, wird auf default 4 gesetzt"
        End Select

        DataChanged = True

        ' Spielplan joins both counts without spaces, e.g. "11auf5". The CInt calls below need
        ' both labels to hold numbers.
        Spielplan = LblMannschaften.Text & "auf" & LblBahnen.Text
        AnzahlMannschaften = CInt(LblMannschaften.Text)
        AnzahlBahnen = CInt(LblBahnen.Text)
    End Sub

    '############# Button OK druecken. alles einsammeln und zurück uebertragen. #################################
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            With PubTurnier
                ' CInt on the labels throws if they hold no number. The Catch then only shows a
                ' message: DialogResult stays unset and the dialog remains open.
                .MyAnzahlMannschaften = CInt(LblMannschaften.Text) '        neue Turnierdaten aus Maske ziehen
                .MyAnzahlBahnen = CInt(LblBahnen.Text)
                .MyVeranstalter = TxtVeranstalter.Text
                .MyUeberschrift1 = txtUeber1.Text
                .MyUeberschrift2 = txtUeber2.Text
                .MyUeberschrift3 = txtUeber3.Text
                .MyUeberschrift4 = txtUeber4.Text
                .MyWBL = TxtWBL.Text
                .MyStartgeld = TxtStartGeld.Text
                .MySchieri = TxtSchieri.Text
                .MyRechenbuero = TxtRechenbuero.Text
                .MyDateiKuerzel = TxtDateiKuerzel.Text
                .MyLogoFileName = LogoFileName
                .MyLogoRFileName = LogoRFileName
                ' When the form is shown with ShowDialog, setting DialogResult closes it and
                ' returns OK to the caller. Nothing is written to disk here; only PubTurnier is
                ' updated.
                DialogResult = DialogResult.OK
            End With
        Catch ex As Exception
            MsgBox(ex.Message,
                MsgBoxStyle.Information,
                "für diese Datei besteht ein Zugriffsproblem")
        End Try
    End Sub
    Private Sub BtnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAbbruch.Click
        ' Cancel leaves PubTurnier untouched. The module-level globals already updated by the
        ' TextChanged handlers keep whatever was typed.
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    '############# ListMannschaften.Click. #################################
    Private Sub ListMannschaften_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListMannschaften.SelectedIndexChanged
        ' A second handler on the team list's SelectedIndexChanged. It sets the same label and
        ' flags the data as changed.
        LblMannschaften.Text = ListMannschaften.SelectedItem.ToString()
        DataChanged = True
    End Sub

    '############# Auswahl Anzahl Bahnen. #################################
    Private Sub ListBahnen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBahnen.SelectedIndexChanged
        ' Also fires when the team handler picks a lane in code. By then the team handler has
        ' already set LblMannschaften, so Spielplan and both counts stay in step.
        LblBahnen.Text = ListBahnen.SelectedItem.ToString()
        ListBahnen.BackColor = Color.White
        DataChanged = True

        Spielplan = LblMannschaften.Text & "auf" & LblBahnen.Text
        AnzahlMannschaften = CInt(LblMannschaften.Text)
        AnzahlBahnen = CInt(LblBahnen.Text)
    End Sub

    '############# Button Turnier speichern. #################################
    Private Sub BtnSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSpeichern.Click
        TurnierSpeichern()
    End Sub
    ''' <summary>
    ''' Public, so code outside this form can call it too. On a missing prefix it sets UserError and
    ''' returns before anything is copied into PubTurnier or written.
    ''' </summary>
    Public Sub TurnierSpeichern()
        ' ---- check Dateiname additions ----
        If TxtDateiKuerzel.Text = Nothing Then
            MsgBox(Title:="Hinweis:", Prompt:="Noch kein Kürzel vergeben", Buttons:=MsgBoxStyle.Information)
            Beep()
            UserError = True
            Exit Sub
        Else
            DateiKuerzel = TxtDateiKuerzel.Text
        End If

        '--- alle Eingabefelder updaten anyway ---
        Try
            Dim savedialog As New SaveFileDialog ' progress save
            With PubTurnier
                ' PubTurnier is filled before the dialog opens, so cancelling the save dialog
                ' still leaves it holding the form's current values.
                .MyAnzahlMannschaften = CInt(LblMannschaften.Text) '        neue PubTurnier aus Maske ziehen
                .MyAnzahlBahnen = CInt(LblBahnen.Text)
                .MyVeranstalter = TxtVeranstalter.Text
                .MyUeberschrift1 = txtUeber1.Text
                .MyUeberschrift2 = txtUeber2.Text
                .MyUeberschrift3 = txtUeber3.Text
                .MyUeberschrift4 = txtUeber4.Text
                .MyWBL = TxtWBL.Text
                .MyStartgeld = TxtStartGeld.Text
                .MySchieri = TxtSchieri.Text
                .MyRechenbuero = TxtRechenbuero.Text
                .MyDateiKuerzel = TxtDateiKuerzel.Text
                .MyLogoFileName = LogoFileName
                .MyLogoRFileName = LogoRFileName

                With savedialog
                    .CheckPathExists = True
                    ' Proposes the prefix as file name, e.g. prefix "cup" proposes "cup.turxml".
                    .FileName = TxtDateiKuerzel.Text & ".turxml"
                    .DefaultExt = "*.turxml"
                    .Filter = "Turnier-XML-Dateien (*.turxml)|*.turxml|Alle Dateien (*.*)|*.*"    ' don`t change here; GetPurFilename 
                    If .ShowDialog() = DialogResult.Cancel Then Exit Sub ' need file name without dir
                    ' The prefix is replaced by what GetPurFilename derives from the chosen path,
                    ' so saving under another name renames the tournament. Changing the text also
                    ' runs TxtDateiKuerzel_TextChanged.
                    TxtDateiKuerzel.Text = GetPurFilename(.FileName)
                End With

                PubTurnier.MyDateiKuerzel = TxtDateiKuerzel.Text
                PubTurnier.XMLSerialize(savedialog.FileName) ' save whole data here
                ' Keeps the folder including its trailing separator, e.g. "D:\Daten\cup.turxml"
                ' gives "D:\Daten\". Logo loading later appends bare file names to it.
                Data_file_path = savedialog.FileName.Substring(0, savedialog.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
            End With
            ' After a save the rating menu becomes available while the evaluation menu stays off.
            ' The cached starter and result data are dropped so nothing from a previous tournament
            ' stays in them. The saved data counts as unchanged; a cancelled or failed save leaves
            ' the flag as it was.
            FrmMain.TsmBewertung.Enabled = True ' special solution for this form
            ' ----- must be inactive until a tourn. file is selected or saved -----
            FrmMain.TsmAuswerten.Enabled = False
            locStarter_Gesamt = Nothing   ' may be differnt Starter and/or Ergebnis
            locBW_Gesamt = New Bewertung_Gesamt ' if another turnier is loaded
            DataChanged = False

        Catch ex As Exception
            Beep()
            ' Any failure ends here, from CInt on the labels to the XML write, and PubTurnier may
            ' already hold the new values.
            MsgBox(Title:="speichern nicht erfolgreich", Prompt:=ex.Message, Buttons:=MsgBoxStyle.Critical)
        End Try
    End Sub

    '############# Button Turnier laden. #################################
    Private Sub BtnLaden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLaden.Click
        Try
            Dim LoadDialog As New OpenFileDialog ' progress load
            With LoadDialog
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "*.turxml"
                ' The filter's description is the current prefix, but the pattern is always
                ' *.turxml.
                .Filter = TxtDateiKuerzel.Text & " (*.turxml)|*.turxml|Alle Dateien (*.*)|*.*"    ' don`t change here; GetPurFilename 
                If .ShowDialog = DialogResult.OK Then
                    ' PubTurnier is replaced as a whole. Data_file_path must be set before
                    ' DatenInMaske runs, because DatenInMaske loads the logos from that folder.
                    PubTurnier = TurnierDaten.XmlDeserialize(.FileName)
                    Data_file_path = .FileName.Substring(0, .FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                    DatenInMaske(PubTurnier)
                    ' As with saving, the prefix shown comes from the chosen file name.
                    ' DatenInMaske does not fill this box from the file's stored prefix.
                    TxtDateiKuerzel.Text = GetPurFilename(.FileName)
                    TxtDateiKuerzel.BackColor = Color.White
                    DateiKuerzel = TxtDateiKuerzel.Text
                    Spielplan = LblMannschaften.Text & "auf" & LblBahnen.Text
                    ' Cleared after DatenInMaske, whose control updates set the flag; a cancelled
                    ' dialog leaves it as it was.
                    DataChanged = False
                End If
            End With

        Catch ex As Exception
            ' Reached when the file does not deserialize, or when its data cannot be shown. In the
            ' second case PubTurnier already holds the new file's data.
            MsgBox(Title:="Fehlende Daten. Turnier neu starten und definieren!", Prompt:=ex.Message, Buttons:=MsgBoxStyle.Critical)
        End Try
    End Sub
    '############# get_filename(io_strPath). #################################
    Private Function GetFilename(ByRef io_strPath As String) As String
        ' Returns the part after the last separator, e.g. "D:\Daten\logo.jpg" gives "logo.jpg". A
        ' string without a separator comes back whole, and the ByRef argument is not modified.
        Dim strArray As String() = Split(io_strPath, IO.Path.DirectorySeparatorChar)
        Dim i As Integer = UBound(strArray)
        Return strArray(i)
    End Function

    '############# Anzeige Daten in den Masken. #################################
    Private Sub DatenInMaske(ByVal locTurnier As TurnierDaten)
        ' Writes each text both into its box and into the matching module-level global. The
        ' globals then match the file even for the fee, whose box sets its global only on
        ' LostFocus.
        With locTurnier
            txtUeber1.Text = .MyUeberschrift1     'Vorbesetzungen
            txtUeber2.Text = .MyUeberschrift2
            txtUeber3.Text = .MyUeberschrift3
            txtUeber4.Text = .MyUeberschrift4
            TxtVeranstalter.Text = .MyVeranstalter
            TxtWBL.Text = .MyWBL
            TxtSchieri.Text = .MySchieri
            TxtRechenbuero.Text = .MyRechenbuero
            TxtStartGeld.Text = .MyStartgeld
            Ueberschrift1 = .MyUeberschrift1  ' Form Input for verif 
            Ueberschrift2 = .MyUeberschrift2
            Ueberschrift3 = .MyUeberschrift3
            Ueberschrift4 = .MyUeberschrift4
            Veranstalter = .MyVeranstalter
            WBL = .MyWBL
            Schieri = .MySchieri
            Rechenbuero = .MyRechenbuero
            Startgeld = .MyStartgeld

            Dim ScaleFaktor As Double
            ' The counts go into the globals first. The list selection at the end reads them for
            ' the fewer-than-2-teams case.
            AnzahlMannschaften = .MyAnzahlMannschaften
            AnzahlBahnen = .MyAnzahlBahnen

            '--- Dateiname vom Logo ziehen ---
            Spielplan = LblMannschaften.Text & "auf" & LblBahnen.Text
            ' Only the file-name part of the stored logo name is used, and it is always looked up
            ' in Data_file_path, so the logo must sit in the same folder as the tournament file.
            ' A file without a logo clears the one of the tournament shown before.
            If .MyLogoFileName <> Nothing Then
                Try
                    LogoFileName = GetFilename(.MyLogoFileName) ' need filename without Dir
                    ' Image.FromFile keeps the file open while the Image object lives.
                    ImageLogo = Image.FromFile(Data_file_path & LogoFileName)
                    ' Height-to-width ratio, e.g. a 300×450 image gives 1.5 and the 120-pixel-wide
                    ' box becomes 180 high, so StretchImage keeps the proportions.
                    ScaleFaktor = ImageLogo.Height / ImageLogo.Width
                    ' get Logo from folder
                    PictureBoxLogo.Height = PictureBoxLogo.Width * ScaleFaktor
                    PictureBoxLogo.SizeMode = PictureBoxSizeMode.StretchImage
                    PictureBoxLogo.Image = ImageLogo
                    TxtDateiKuerzel.BackColor = Color.White
                    ' LblImage shows the logo name. If a right logo follows, its name overwrites
                    ' this one.
                    LblImage.Text = GetPurFilename(LogoFileName)
                Catch ex As Exception
                    ' A missing or unreadable logo only produces a message and clears the left
                    ' logo, so the rest of the tournament still loads.
                    MsgBox(Title:=ex.Message, Prompt:="das gespeicherte Logo wurde nicht gefunden unter: " & vbLf & Data_file_path & .MyLogoFileName, Buttons:=MsgBoxStyle.Information)
                    LogoFileName = ""
                    ImageLogo = Nothing
                    PictureBoxLogo.Image = Nothing
                End Try
            Else
                LogoFileName = Nothing
                ImageLogo = Nothing
                PictureBoxLogo.Image = Nothing
            End If

            If .MyLogoRFileName <> Nothing Then
                Try
                    LogoRFileName = GetFilename(.MyLogoRFileName) ' need filename without Dir
                    ImageLogoR = Image.FromFile(Data_file_path & LogoRFileName)
                    ScaleFaktor = ImageLogoR.Height / ImageLogoR.Width
                    ' get Logo from folder
                    PictureBoxLogoR.Height = PictureBoxLogo.Width * ScaleFaktor
                    PictureBoxLogoR.SizeMode = PictureBoxSizeMode.StretchImage
                    PictureBoxLogoR.Image = ImageLogoR
                    TxtDateiKuerzel.BackColor = Color.White
                    LblImage.Text = GetPurFilename(LogoRFileName)
                Catch ex As Exception
                    MsgBox(Title:=ex.Message, Prompt:="das gespeicherte Logo wurde nicht gefunden unter: " & vbLf & Data_file_path & .MyLogoRFileName, Buttons:=MsgBoxStyle.Information)
                    LogoRFileName = ""
                    ImageLogoR = Nothing
                    PictureBoxLogoR.Image = Nothing
                End Try
            Else
                LogoRFileName = Nothing
                ImageLogoR = Nothing
                PictureBoxLogoR.Image = Nothing
            End If
        End With

        ' With fewer than 2 teams the list index equals the stored count. For example, 0 teams and
        ' 0 lanes select "2" teams and "1" lane.
        If locTurnier.MyAnzahlMannschaften < 2 Then '--- Spielplanvorauswahl ---
            ListMannschaften.SelectedIndex = AnzahlMannschaften
            ListBahnen.SelectedIndex = AnzahlBahnen
            Exit Sub
        End If

        ' Teams are selected first because their handler suggests a lane count; the next line then
        ' overrides it with the stored count. For example, 8 teams on 3 lanes gives indices 6 and
        ' 2. Counts above 15 teams or 7 lanes fall outside the lists and throw.
        ListMannschaften.SelectedIndex = locTurnier.MyAnzahlMannschaften - 2
        ListBahnen.SelectedIndex = locTurnier.MyAnzahlBahnen - 1
        ListMannschaften.BackColor = Color.White
        ListBahnen.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Editing the organiser removes the mandatory tint, flags a change and copies the text into its
    ''' global. The heading and officials handlers below only copy their text into the globals.
    ''' </summary>
    Private Sub TxtVeranstalter_TextChanged(sender As Object, e As EventArgs) Handles TxtVeranstalter.TextChanged
        TxtVeranstalter.BackColor = Color.White
        Veranstalter = TxtVeranstalter.Text
        DataChanged = True
    End Sub
    ''' <summary>
    ''' The first heading is the only mandatory heading, so only it loses the tint on edit.
    ''' </summary>
    Private Sub TxtUeber1_TextChanged(sender As Object, e As EventArgs) Handles txtUeber1.TextChanged
        txtUeber1.BackColor = Color.White
        Ueberschrift1 = txtUeber1.Text
    End Sub
    Private Sub TxtUeber2_TextChanged(sender As Object, e As EventArgs) Handles txtUeber2.TextChanged
        Ueberschrift2 = txtUeber2.Text
    End Sub
    Private Sub TxtUeber3_TextChanged(sender As Object, e As EventArgs) Handles txtUeber3.TextChanged
        Ueberschrift3 = txtUeber3.Text
    End Sub
    Private Sub TxtUeber4_TextChanged(sender As Object, e As EventArgs) Handles txtUeber4.TextChanged
        Ueberschrift4 = txtUeber4.Text
    End Sub
    Private Sub TxtWBL_TextChanged(sender As Object, e As EventArgs) Handles TxtWBL.TextChanged
        WBL = TxtWBL.Text
    End Sub
    Private Sub TxtSchieri_TextChanged(sender As Object, e As EventArgs) Handles TxtSchieri.TextChanged
        Schieri = TxtSchieri.Text
    End Sub
    Private Sub TxtRechenbuero_TextChanged(sender As Object, e As EventArgs) Handles TxtRechenbuero.TextChanged
        Rechenbuero = TxtRechenbuero.Text
    End Sub
    ''' <summary>
    ''' Dots become commas before CDbl, so under a comma-decimal culture such as German "12.50"
    ''' reads as 12.5. CInt then rounds half to even, giving 12, and Str shows " 12" with a leading
    ''' space.
    ''' </summary>
    Private Sub TxtStartGeld_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStartGeld.LostFocus
        Try
            TxtStartGeld.Text = TxtStartGeld.Text.Replace(".", ",")
            Dim myNumVal As Double = CDbl(TxtStartGeld.Text)
            Dim myNum = CInt(myNumVal)
            ' Amounts above 99 after rounding, or below zero, reset the box to "0". For example,
            ' 99.5 rounds to 100 and is rejected. Only accepted amounts reach the Startgeld
            ' global.
            If myNum > 99 Or myNumVal < 0 Then
                Beep()
                TxtStartGeld.Text = "0"
            Else
                TxtStartGeld.Text = Str(myNum)
                Startgeld = TxtStartGeld.Text
            End If
        Catch ex As Exception
            ' Non-numeric text such as "abc" makes CDbl throw and also resets the box to "0"
            ' without touching Startgeld.
            Beep()
            TxtStartGeld.Text = "0"
        End Try
    End Sub
    Private Sub TxtDateiKuerzel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDateiKuerzel.TextChanged
        ' Prefixes of 11 to 15 characters (MaxLength is 15) are tinted and not copied into
        ' DateiKuerzel, but they stay in the box and TurnierSpeichern still takes them. An empty
        ' box counts as valid here; TurnierSpeichern is where an empty prefix is refused.
        If TxtDateiKuerzel.Text.Length > 10 Then
            Beep()
            TxtDateiKuerzel.BackColor = Color.LightSalmon
        Else
            TxtDateiKuerzel.BackColor = Color.White
            DateiKuerzel = TxtDateiKuerzel.Text
        End If
    End Sub
    ''' <summary>
    ''' The MouseHover handlers below only swap the help text in TxtKommentar for the control under
    ''' the pointer.
    ''' </summary>
    Private Sub TxtDateiKuerzel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDateiKuerzel.MouseHover
        TxtKommentar.Text = "Dieses Kürzel mit max.15 Zeichen verbindet alle Daten des Turnieres und ist wesentlicher Bestandteil der Dateinamen."
    End Sub
    ''' <summary>
    ''' Shared by the first two headings.
    ''' </summary>
    Private Sub TxtUeber1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUeber1.MouseHover, txtUeber2.MouseHover
        TxtKommentar.Text = "Diese Überschrift wird in mehreren Bereichen des Programmes verwendet. Quittungen, Ergebnislisten usw."
    End Sub
    Private Sub ListMannschaften_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListMannschaften.MouseHover
        TxtKommentar.Text = "Die Anzahl der Mannschaften und der zur Verfügung stehenden Bahnen ist die Basis für die Turnierplanung. Der Spielplan, Kehrkarten, Bahnkarten hängen hiervon ab."
    End Sub
    Private Sub TxtWBL_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtWBL.MouseHover, TxtSchieri.MouseHover, TxtRechenbuero.MouseHover
        TxtKommentar.Text = "Wettbewerbsleitung, Schiedsrichter und evt. Rechenbüro werden bei den Siegerlisten mit ausgedruckt." & vbCrLf & "Bei der Turnierplanung sind diese Angaben noch nicht zwingend notwendig."
    End Sub
    Private Sub TxtStartGeld_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtStartGeld.MouseHover
        TxtKommentar.Text = "Diese Angabe wird für die Ausstellung der Startgeldquittungen benötigt. Beträge nur von 0 bis 99,00 möglich!"
    End Sub
    Private Sub BtnLaden_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLaden.MouseHover
        TxtKommentar.Text = " Hier können bereits gespeicherte Turnierdaten eingelesen und verwendet werden. Die Dateinamen bestehen aus dem  Kürzel und der Endung .turxml"
    End Sub
    Private Sub BtnSpeichern_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSpeichern.MouseHover
        TxtKommentar.Text = "Turnierdaten speichern. Die Dateinamen bestehen aus dem  Kürzel und der Endung .turxml. " & vbCrLf & "Änderungen bestehender Files werden automatisch gesichert."
    End Sub
    Private Sub BtnOK_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.MouseHover
        TxtKommentar.Text = "Vorbereitungen beenden, Fenster schließen" & vbCrLf & "Speichern geänderter Daten"
    End Sub
    Private Sub BtnAbbruch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAbbruch.MouseHover
        TxtKommentar.Text = "Vorbereitungen beenden, Fenster schließen" & vbCrLf & "KEIN Speichern geänderter Daten"
    End Sub
    Private Sub TxtLogo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLoadLogo.MouseHover, PictureBoxLogo.MouseHover
        TxtKommentar.Text =
            "Das Logo wird bei Audrucken verwendet." & vbCrLf &
            " Qualtität > 200 Pixel." & vbCrLf &
            "Seitenverhältnis bevorzugt" & vbCrLf &
            " 1:1 bis Hochformat b=1 : h=1.75 "
    End Sub

    ''' <summary>
    ''' Works in two steps: first pick and show a picture; then, if a tournament folder is known,
    ''' offer to save a copy there, because DatenInMaske reloads logos only from Data_file_path.
    ''' </summary>
    Private Sub BtnLoadLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLoadLogo.Click
        Try
            Dim Pfad As String = Nothing
            Dim LoadDialog As New OpenFileDialog
            Dim ScaleFaktor As Double
            With LoadDialog
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "*.jpg"
                .Filter = "jpg-Dateien (*.jpg)|*.jpg|Alle Dateien (*.*)|*.*"
                If .ShowDialog = DialogResult.OK Then
                    Pfad = LoadDialog.FileName
                    ImageLogo = Image.FromFile(.FileName) ' save caption
                    ' For example, an image 200 wide and 350 high gives 1.75, so the 120-wide box
                    ' becomes 210 high.
                    ScaleFaktor = ImageLogo.Height / ImageLogo.Width
                    ' The stored name is ".jpg" appended to what GetPurFilename returns for the
                    ' chosen path.
                    LogoFileName = GetPurFilename(.FileName) & ".jpg"
                    PictureBoxLogo.Height = PictureBoxLogo.Width * ScaleFaktor
                    PictureBoxLogo.SizeMode = PictureBoxSizeMode.StretchImage
                    PictureBoxLogo.Image = ImageLogo
                    TxtDateiKuerzel.BackColor = Color.White
                    LblImage.Text = LogoFileName
                    DataChanged = True
                Else
                    ' Cancelling clears the left logo, so a following OK or save records none, as
                    ' the cleared picture box shows.
                    LogoFileName = Nothing
                    ImageLogo = Nothing
                    PictureBoxLogo.Image = Nothing
                End If
            End With
            FileClose()
            ' Skipped when no tournament has been saved or loaded yet (empty Data_file_path) or
            ' the open dialog was cancelled. In that case only the name from the first step is
            ' kept.
            If Data_file_path <> Nothing And Pfad <> Nothing Then
                TxtKommentar.Text = "Das importierte Logo wird in den Datenordner übernommen."
                LblImage.Text = GetPurFilename(Pfad) 'cut suffix
                ' Proposes the same base name in the data folder, e.g. "wappen" becomes
                ' Data_file_path & "wappen.jpg".
                Dim savedialog As New SaveFileDialog

                With savedialog
                    .InitialDirectory = Data_file_path
                    .CheckPathExists = True
                    .FileName = Data_file_path & LblImage.Text & ".jpg"
                    .DefaultExt = "*.jpg"
                    .Filter = LblImage.Text & " (*.jpg)|*.jpg|Alle Dateien (*.*)|*.*"    ' don`t change here; GetPurFilename 
                    ' Cancelling here, or a failed write, keeps the name from the first step, though
                    ' no copy was written to the data folder; the failure is shown.
                    If .ShowDialog() = DialogResult.Cancel Then Exit Sub
                    Dim e1 As Exception
                    Try ' save to selected directory
                        PictureBoxLogo.Image.Save(.FileName)
                    Catch e1
                        MsgBox(Title:="Logo nicht gespeichert", Prompt:=e1.Message, Buttons:=MsgBoxStyle.Critical)
                        Exit Sub
                    End Try
                    ' Only the file-name part is kept, matching how DatenInMaske rebuilds the path
                    ' from Data_file_path.
                    LogoFileName = GetFilename(.FileName)
                End With
            End If
        Catch ex As Exception
            ' Reached, for example, when the chosen file is not a readable image.
            MsgBox(Title:="kein Logo", Prompt:=ex.Message, Buttons:=MsgBoxStyle.Critical)
            FileClose()
        End Try
    End Sub
    ''' <summary>
    ''' The same two-step import as BtnLoadLogo_Click, but for the right logo, filling ImageLogoR
    ''' and LogoRFileName.
    ''' </summary>
    Private Sub btnLogoR_Click(sender As Object, e As EventArgs) Handles btnLogoR.Click
        Try
            Dim Pfad As String = Nothing
            Dim LoadDialog As New OpenFileDialog
            Dim ScaleFaktor As Double
            With LoadDialog
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "*.jpg"
                .Filter = "jpg-Dateien (*.jpg)|*.jpg|Alle Dateien (*.*)|*.*"
                If .ShowDialog = DialogResult.OK Then
                    Pfad = LoadDialog.FileName
                    ImageLogoR = Image.FromFile(.FileName) ' save caption
                    ScaleFaktor = ImageLogoR.Height / ImageLogoR.Width
                    LogoRFileName = GetPurFilename(.FileName) & ".jpg"
                    ' The height comes from the left box's width, as in DatenInMaske.
                    PictureBoxLogoR.Height = PictureBoxLogo.Width * ScaleFaktor
                    PictureBoxLogoR.SizeMode = PictureBoxSizeMode.StretchImage
                    PictureBoxLogoR.Image = ImageLogoR
                    TxtDateiKuerzel.BackColor = Color.White
                    LblImage.Text = LogoRFileName
                    DataChanged = True
                Else
                    LogoRFileName = Nothing
                    ImageLogoR = Nothing
                    PictureBoxLogoR.Image = Nothing
                End If
            End With
            FileClose()
            If Data_file_path <> Nothing And Pfad <> Nothing Then
                TxtKommentar.Text = "Das importierte Logo wird in den Datenordner übernommen."
                LblImage.Text = GetPurFilename(Pfad) 'cut suffix
                Dim savedialog As New SaveFileDialog

                With savedialog
                    .InitialDirectory = Data_file_path
                    .CheckPathExists = True
                    .FileName = Data_file_path & LblImage.Text & ".jpg"
                    .DefaultExt = "*.jpg"
                    .Filter = LblImage.Text & " (*.jpg)|*.jpg|Alle Dateien (*.*)|*.*"    ' don`t change here; GetPurFilename 
                    If .ShowDialog() = DialogResult.Cancel Then Exit Sub
                    Dim e1 As Exception
                    Try ' save to selected directory
                        PictureBoxLogoR.Image.Save(.FileName)
                    Catch e1
                        MsgBox(Title:="Logo nicht gespeichert", Prompt:=e1.Message, Buttons:=MsgBoxStyle.Critical)
                        Exit Sub
                    End Try
                    LogoRFileName = GetFilename(.FileName)
                End With
            End If
        Catch ex As Exception
            MsgBox(Title:="kein Logo", Prompt:=ex.Message, Buttons:=MsgBoxStyle.Critical)
            FileClose()
        End Try
    End Sub
    Private Sub btnLogoR_Clear_Click(sender As Object, e As EventArgs) Handles btnLogoR_Clear.Click
        Try
            ' Clearing LogoRFileName makes the next OK or save record no right logo, so
            ' DatenInMaske skips it when the file is loaded again.
            LogoRFileName = Nothing
            PictureBoxLogoR.Image = Nothing
            LblImage.Text = "gelöscht"
        Catch ex As Exception
            MsgBox(Title:=ex.Message, Prompt:="Logo clear??", Buttons:=MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
