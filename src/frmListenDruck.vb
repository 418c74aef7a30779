' Shows a one-page result list in a modal preview and prints it on request. DialogDarstellen
' stores the page content, copies both logos into it and binds a fresh PrintDocument to the
' preview, which renders it by raising PrintPage. The print button sends another PrintDocument,
' set up with pubPD's printer settings, through the same PrintPage handler, so preview and
' printout share one layout. The dialog closes through DialogResult: OK after printing, Cancel on
' abort.
Imports System.Drawing.Printing

Public Class FrmListendruck
    Private WithEvents MyPrintDocument As New Printing.PrintDocument
    ''' <summary>
    ''' Page content set by DialogDarstellen and read by PrintPage, so it must be assigned before
    ''' the preview or a print job runs.
    ''' </summary>
    Private MyInhalt As ClassErgPrintSeite

    ''' <summary>
    ''' Entry point for the dialog: it fills MyInhalt before the preview raises PrintPage, and it
    ''' returns OK only after a print job was sent.
    ''' </summary>
    Public Function DialogDarstellen(ByVal Inhalt As ClassErgPrintSeite) As Windows.Forms.DialogResult
        MyInhalt = Inhalt
        ' Die Logos aus den Globalen nach MyInhalt übertragen
        MyInhalt.Logo = ImageLogo
        MyInhalt.LogoR = ImageLogoR
        ' Assigning to the WithEvents field moves the Handles clause of MyPrintDocument_PrintPage
        ' onto the new document.
        MyPrintDocument = New Printing.PrintDocument
        PrintPreviewControl1.Document = MyPrintDocument
        Return ShowDialog()
    End Function

    Private Sub BtnDruckAufStandarddrucker_Click(sender As Object, e As EventArgs) Handles BtnDruckAufStandarddrucker.Click
        'Ergebnisse sollen auf den Drucker übertragen werden
        MyPrintDocument = New PrintDocument

        With MyPrintDocument
            .PrinterSettings = pubPD.PrinterSettings
            .Print()
        End With
        ' Setting DialogResult on the modal form closes it, and ShowDialog in DialogDarstellen
        ' then returns OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Draws every element at a fixed position in the Graphics' page units. HasMorePages is never
    ''' set, so each job produces exactly one page.
    ''' </summary>
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        Dim DruckFont As Font = New Font("GenericMonospace", 10, FontStyle.Regular)
        ' Grafik für PrintPage
        Dim g As Graphics = e.Graphics
        Dim x As Single = 24
        Dim y As Single = 20
        Try
            With MyInhalt

                g.DrawString(Veranstalter, New Font("GenericSansSerif", 14, FontStyle.Bold), Brushes.Black, 190, 30)
                g.DrawString(Ueberschrift1, New Font("GenericSansSerif", 14, FontStyle.Bold), Brushes.Black, 190, 60)
                g.DrawString(Ueberschrift2, New Font("GenericSansSerif", 14, FontStyle.Bold), Brushes.Black, 190, 90)
                g.DrawString(Ueberschrift3, New Font("GenericSansSerif", 14, FontStyle.Bold), Brushes.Black, 190, 120)
                g.DrawString(Ueberschrift4, New Font("GenericSansSerif", 14, FontStyle.Bold), Brushes.Black, 190, 150)

                g.DrawString(.Kommentar1, New Font("GenericSansSerif", 12, FontStyle.Italic), Brushes.Black, 100, 930)
                g.DrawString(.Kommentar2, New Font("GenericSansSerif", 12, FontStyle.Italic), Brushes.Black, 100, 960)
                g.DrawString(.Kommentar3, New Font("GenericSansSerif", 12, FontStyle.Italic), Brushes.Black, 100, 990)

                g.DrawString(.Programmversion, New Font("GenericSansSerif", 8, FontStyle.Italic), Brushes.Black, 450, 180)
                g.DrawString(.erstellt, New Font("GenericSansSerif", 8, FontStyle.Italic), Brushes.Black, 570, 180)

                g.DrawString(.ListeH1, New Font("GenericSansSerif", 16, FontStyle.Bold), Brushes.Black, 190, 245)

                DruckFont = New Font("Courier New", 12, FontStyle.Bold)
                g.DrawString(.ListeH2, DruckFont, Brushes.Black, 70, 295)

                ' The whole list is one string drawn from a single point, and the monospaced font
                ' keeps its columns aligned under the ListeH2 header.
                g.DrawString(.Liste, DruckFont, Brushes.Black, 70, 325)

                ' The captions at 1052 and the names at 1068 use the same offsets 50, 350 and 600,
                ' so each name sits under its title.
                e.Graphics.DrawString("Wettbewerbsleiter", New Font("GenericSansSerif", 10, FontStyle.Regular), Brushes.Black, x + 50, 1052)
                e.Graphics.DrawString("Schiedsrichter", New Font("GenericSansSerif", 10, FontStyle.Regular), Brushes.Black, x + 350, 1052)
                e.Graphics.DrawString("Rechenbüro", New Font("GenericSansSerif", 10, FontStyle.Regular), Brushes.Black, x + 600, 1052)

                e.Graphics.DrawString(.Wettbewerbsleiter, New Font("GenericSansSerif", 10, FontStyle.Regular), Brushes.Black, x + 50, 1068)
                e.Graphics.DrawString(.Schiedsrichter, New Font("GenericSansSerif", 10, FontStyle.Regular), Brushes.Black, x + 350, 1068)
                e.Graphics.DrawString(.Rechenbuero, New Font("GenericSansSerif", 10, FontStyle.Regular), Brushes.Black, x + 600, 1068)

                Dim penlinie As New Pen(Color.Black, 0.7F)
                ' The rules at 205 and 1040 separate the header from the list and the list from
                ' the signatures.
                g.DrawLine(penlinie, x, 205, x + 750, 205)
                g.DrawLine(penlinie, x, 1040, x + 750, 1040)

                If MyInhalt.Logo IsNot Nothing Then
                    Dim intBreiteORG As Integer = MyInhalt.Logo.Width
                    Dim intHöheORG As Integer = MyInhalt.Logo.Height
                    Dim intNeueBreite As Integer = 120
                    ' Keeps the aspect ratio at a width of 120. For example, a 300×150 logo gives
                    ' 120 * (150 / 300) = 60. The / operator yields a Double, so CInt rounds
                    ' instead of truncating.
                    Dim intneueHöhe As Integer = CInt(intNeueBreite * (intHöheORG / intBreiteORG))
                    g.DrawImage(MyInhalt.Logo, New RectangleF(x + 20, y, intNeueBreite, intneueHöhe), New RectangleF(0, 0, intBreiteORG, intHöheORG), GraphicsUnit.Pixel)
                End If

                If MyInhalt.LogoR IsNot Nothing Then
                    Dim intBreiteORG As Integer = MyInhalt.LogoR.Width
                    Dim intHöheORG As Integer = MyInhalt.LogoR.Height
                    Dim intNeueBreite As Integer = 120
                    Dim intneueHöhe As Integer = CInt(intNeueBreite * (intHöheORG / intBreiteORG))
                    ' The right logo sits at the absolute x 620 rather than at an offset from x.
                    g.DrawImage(MyInhalt.LogoR, New RectangleF(620, y, intNeueBreite, intneueHöhe), New RectangleF(0, 0, intBreiteORG, intHöheORG), GraphicsUnit.Pixel)
                End If

            End With

        Catch ex As Exception
            ' Any drawing error, including an unset MyInhalt, is shown in a message box and the
            ' dialog is closed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Fehler")
            Me.Close()
        End Try
    End Sub

    Private Sub BtnAbbruch_Click(sender As Object, e As EventArgs) Handles BtnAbbruch.Click
        ' Closes the dialog, and DialogDarstellen then returns Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
