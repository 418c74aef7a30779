' Lays out, previews and prints a one-page start list and exports the same list as a
' semicolon-separated file. DialogDarstellen stores the passed content in MyInhalt and attaches a
' fresh PrintDocument to the preview control before showing the form modally.
' MyPrintDocument_PrintPage draws the whole page both for the preview and when the print button
' prints. The two checkboxes are read at draw and export time, so the preview shows their state
' from the last time the page was rendered.
Option Explicit On


Public Class FrmDruckeStartlisteNeu
    Private ReadOnly PrintPageSettings As New System.Drawing.Printing.PageSettings
    ''' <summary>
    ''' Set only by DialogDarstellen and read by PrintPage and the export, so the form must be
    ''' opened through DialogDarstellen rather than a plain ShowDialog.
    ''' </summary>
    Private MyInhalt As ClassStartL
    ''' <summary>
    ''' Declared WithEvents, so each new PrintDocument assigned here is wired to
    ''' MyPrintDocument_PrintPage automatically.
    ''' </summary>
    Private WithEvents MyPrintDocument As New Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Returns the ShowDialog result, which is OK after printing or after Ende.
    ''' </summary>
    Public Function DialogDarstellen(ByVal Inhalt As ClassStartL) As DialogResult
        MyInhalt = Inhalt
        ' Each logo is loaded only from its file, so Logo or LogoR may stay Nothing and PrintPage
        ' then skips it.
        MyInhalt.Logo = GetLogoImage(Data_file_path & LogoFileName)
        If System.IO.File.Exists(Data_file_path & LogoRFileName) Then
            MyInhalt.LogoR = Drawing.Image.FromFile(Data_file_path & LogoRFileName)
        End If
        MyPrintDocument = New System.Drawing.Printing.PrintDocument
        ' The preview control renders by raising PrintPage on this document, so the preview and
        ' the printout share the same drawing code.
        PrintPreviewControl1.Document = MyPrintDocument
        Return MyBase.ShowDialog
    End Function

    Private Sub MyPrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage

        Dim myFont As System.Drawing.Font
        Me.DoubleBuffered = True
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

        Dim X As Single = 24
        Dim Y As Single = 20

        'Drucken der Veranstaltungs-Daten (Überschrift)
        myFont = New System.Drawing.Font("GenericMonospace", 10, FontStyle.Regular)
        With e.Graphics
            ' Each comment line is printed at a fixed height (936 and 964) only when the checkbox
            ' is ticked and that box has text.
            If check_Kommentar.Checked And txtKommentar1.TextLength > 0 Then
                .DrawString(txtKommentar1.Text, New Drawing.Font("GenericSansSerif", 12, FontStyle.Italic), Drawing.Brushes.Black, 210, 936)
            End If
            If check_Kommentar.Checked And txtKommentar2.TextLength > 0 Then
                .DrawString(txtKommentar2.Text, New Drawing.Font("GenericSansSerif", 12, FontStyle.Italic), Drawing.Brushes.Black, 210, 964)
            End If
        End With
        With MyInhalt
            e.Graphics.DrawString(.Veranstalter, New Drawing.Font("GenericSansSerif", 16, FontStyle.Bold), Drawing.Brushes.Black, 210, 30)
            e.Graphics.DrawString(.Ueberschrift1, New Drawing.Font("GenericSansSerif", 16, FontStyle.Bold), Drawing.Brushes.Black, 210, 58)
            e.Graphics.DrawString(.Ueberschrift2, New Drawing.Font("GenericSansSerif", 16, FontStyle.Bold), Drawing.Brushes.Black, 210, 86)
            e.Graphics.DrawString(.Ueberschrift3, New Drawing.Font("GenericSansSerif", 14, FontStyle.Bold), Drawing.Brushes.Black, 210, 114)
            e.Graphics.DrawString(.Ueberschrift4, New Drawing.Font("GenericSansSerif", 14, FontStyle.Bold), Drawing.Brushes.Black, 210, 142)
            e.Graphics.DrawString(.Version, New Drawing.Font("GenericSansSerif", 8, FontStyle.Regular), Drawing.Brushes.Black, 680, 152)
            e.Graphics.DrawString(.ListeH1, New Drawing.Font("GenericSansSerif", 20, FontStyle.Bold), Drawing.Brushes.Black, 210, 228)
            ' A string compared with Nothing in VB is compared with the empty string, so the
            ' second heading is drawn only when ListeH2 is non-empty.
            If .ListeH2 > Nothing Then
                e.Graphics.DrawString(.ListeH2, New Drawing.Font("GenericSansSerif", 14, FontStyle.Bold), Drawing.Brushes.Black, 150, 268)
            End If
            myFont = New System.Drawing.Font("Courier New", 16, FontStyle.Bold)
            Dim kreisString As String = ""
            .Liste = ""
            ' Rows are stacked 45 units apart starting below the subheading, e.g. team 1 at y =
            ' 268 + 45 = 313 and team 10 at 718, all on the same page.
            For zeile As Integer = 1 To AnzahlMannschaften
                ' Liste is overwritten on every row, so afterwards it holds only the last team's
                ' line.
                .Liste = zeile.ToString & "     " & GetVerein4StartNr(zeile)
                e.Graphics.DrawString(.Liste, myFont, Drawing.Brushes.Black, 150, 268 + (45 * zeile))
                ' kreisString stays empty when the checkbox is off, so the second column draws an
                ' empty string.
                If check_Kreis.Checked Then kreisString = "Kreis: " & GetKreiStarterNr(zeile.ToString)
                e.Graphics.DrawString(kreisString, myFont, Drawing.Brushes.Black, 560, 268 + (45 * zeile))
            Next
        End With
        ' Footer labels sit at y 1063 with the names one line below at 1076, in three columns at x
        ' 74, 374 and 624.
        e.Graphics.DrawString("Wettbewerbsleiter", New Drawing.Font("GenericSansSerif", 10, FontStyle.Regular), Drawing.Brushes.Black, X + 50, 1063)
        e.Graphics.DrawString("Schiedsrichter", New Drawing.Font("GenericSansSerif", 10, FontStyle.Regular), Drawing.Brushes.Black, X + 350, 1063)
        e.Graphics.DrawString("Rechenbüro", New Drawing.Font("GenericSansSerif", 10, FontStyle.Regular), Drawing.Brushes.Black, X + 600, 1063)
        e.Graphics.DrawString(MyInhalt.Wettbewerbsleiter, New Drawing.Font("GenericSansSerif", 10, FontStyle.Regular), Drawing.Brushes.Black, X + 50, 1076)
        e.Graphics.DrawString(MyInhalt.Schiedsrichter, New Drawing.Font("GenericSansSerif", 10, FontStyle.Regular), Drawing.Brushes.Black, X + 350, 1076)
        e.Graphics.DrawString(MyInhalt.Rechenbuero, New Drawing.Font("GenericSansSerif", 10, FontStyle.Regular), Drawing.Brushes.Black, X + 600, 1076)

        Dim myPen1 As System.Drawing.Pen
        myPen1 = New System.Drawing.Pen(Drawing.Color.Black, 0.7)
        ' Horizontal rules separate the header (y 178) and the footer (y 1050), each 750 units
        ' wide from x 24.
        e.Graphics.DrawLine(myPen1, X, 178, X + 750, 178)
        e.Graphics.DrawLine(myPen1, X, 1050, X + 750, 1050)

        'Drucken des Logos
        If MyInhalt.Logo IsNot Nothing Then
            Dim OrbW As Integer = MyInhalt.Logo.Width
            Dim OrbH As Integer = MyInhalt.Logo.Height
            Dim neuB As Integer = 100
            ' The logo is scaled to a fixed width of 100 while keeping its aspect ratio, e.g. a
            ' 400×200 image gives 100 × (200/400) = 50 high; `/` is floating-point division here.
            Dim neuH As Integer = CInt(neuB * (OrbH / OrbW))
            With MyInhalt.Logo
                e.Graphics.DrawImage(MyInhalt.Logo, _
                New RectangleF(X + 35, Y, neuB, neuH), _
                New RectangleF(0, 0, OrbW, OrbH), GraphicsUnit.Pixel)
            End With
        End If

        'Drucken des 2. Logos
        If MyInhalt.LogoR IsNot Nothing Then
            Dim OrbW As Integer = MyInhalt.LogoR.Width
            Dim OrbH As Integer = MyInhalt.LogoR.Height
            Dim neuB As Integer = 110
            Dim neuH As Integer = CInt(neuB * (OrbH / OrbW))
            With MyInhalt.LogoR
                e.Graphics.DrawImage(MyInhalt.LogoR, _
                New RectangleF(680, Y, neuB, neuH), _
                New RectangleF(0, 0, OrbW, OrbH), GraphicsUnit.Pixel)
            End With
        End If
    End Sub

    Private Sub Check_Kommentar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check_Kommentar.CheckedChanged
        ' Only visibility is toggled; printing and export still decide by the checkbox, not by
        ' whether the boxes are shown.
        If check_Kommentar.Checked = True Then
            txtKommentar1.Visible = True
            txtKommentar2.Visible = True
            lblKomentare.Visible = True
        Else
            txtKommentar1.Visible = False
            txtKommentar2.Visible = False
            lblKomentare.Visible = False
        End If
    End Sub

    Private Sub BtnDruck_Click(sender As Object, e As EventArgs) Handles btnDruck.Click
        ' Printing uses a new document with pubPD's printer settings, and Print raises the same
        ' PrintPage handler that draws the preview.
        MyPrintDocument = New System.Drawing.Printing.PrintDocument
        With MyPrintDocument
            .PrinterSettings = pubPD.PrinterSettings
            ' Die Methode "Print" ruft die Methode "PrintPage" auf
            .Print()
        End With
        ' Setting DialogResult on a modally shown form closes it, so printing also ends the
        ' dialog.
        DialogResult = DialogResult.OK
    End Sub


    ''' <summary>
    ''' Builds a ClassErgPrintSeite, lets the user confirm it in FrmListendruck, and then asks for a
    ''' printer. Cancelling either dialog returns without printing. The page itself is drawn by this
    ''' form's PrintPage handler from MyInhalt.
    ''' </summary>
    Private Sub BtnDruck2_Click(sender As Object, e As EventArgs)

        Try
            'Daten definieren
            Dim Inhalt As New ClassErgPrintSeite
            With Inhalt
                .Ueberschrift1 = Ueberschrift1
                .Ueberschrift2 = Ueberschrift2
                .Kommentar1 = "Erstellt: " & Now()
                .Kommentar2 = "Copyright: Max Mustermann"
                .Logo = GetLogoImage(Data_file_path & LogoFileName)
                For zeile As Integer = 1 To locStarterListe_Gesamt.Count

                    .Liste &= zeile.ToString & "     " & GetVerein4StartNr(zeile) & vbNewLine

                Next
            End With

            'Drucken durchführen
            Dim frmListend As New FrmListendruck
            If frmListend.DialogDarstellen(Inhalt) = Windows.Forms.DialogResult.Cancel Then frmListend.Dispose() : Exit Sub
            frmListend.Dispose()

            Dim pd As PrintDialog
            pd = New PrintDialog
            If pd.ShowDialog = Windows.Forms.DialogResult.Cancel Then pd.Dispose() : Exit Sub

            MyPrintDocument = New System.Drawing.Printing.PrintDocument
            With MyPrintDocument
                .PrinterSettings = pd.PrinterSettings
                ' Die Methode "Print" ruft die Methode "PrintPage" auf
                .Print()
            End With
            pd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes four header lines (headings 1–3, then heading 4 with comment 1, then comment 2, then
    ''' ListeH1), then one line per team in the form "n ; club", with ";Kreis: …" appended when the
    ''' checkbox is ticked.
    ''' </summary>
    Private Sub BtnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click

        Dim startLine As String = Nothing
        Dim SFD As New SaveFileDialog

        Try
            With SFD
                .CheckPathExists = True
                .DefaultExt = "*.csv"
                .Filter = "csv-Dateien (*.csv)|*.csv|Alle Dateien (*.*)|*.*"
                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End With

            ' The StreamWriter(path) constructor overwrites an existing file; Using closes it also
            ' when a line fails.
            Using F As New IO.StreamWriter(SFD.FileName)

                F.WriteLine(Ueberschrift1 & ";" & Ueberschrift2 & ";" & Ueberschrift3)
                ' The comment texts are written into the header whether or not the comment checkbox is
                ' ticked.
                F.WriteLine(Ueberschrift4 & ";" & txtKommentar1.Text)
                F.WriteLine(txtKommentar2.Text)
                F.WriteLine(MyInhalt.ListeH1)

                For zeile As Integer = 1 To locStarter_Gesamt.Count
                    startLine = zeile.ToString & " ; " & GetVerein4StartNr(zeile)
                    If check_Kreis.Checked = True Then startLine = startLine & ";Kreis: " & GetKreiStarterNr(zeile.ToString)
                    F.WriteLine(startLine)
                Next
                ' When comments are enabled, the first comment is repeated after the team rows.
                If check_Kommentar.Checked = True Then F.WriteLine(txtKommentar1.Text)

                startLine = Nothing
            End Using

            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' On any error the message is shown and the form closes, just as it does after a
            ' successful export.
            Me.Close()
        End Try
    End Sub
    Private Sub BtnEnde_Click(sender As Object, e As EventArgs) Handles btnEnde.Click
        ' Ende reports OK like printing does, so the caller cannot tell the two apart from the
        ' result.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
