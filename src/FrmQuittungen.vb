' Shows a modal preview of the entry-fee receipts and prints them. DialogDarstellen stores the
' ClassQPrint content and binds a fresh PrintDocument to the preview control. The control then
' raises PrintPage, which lays out one receipt per start number in the content's range on a grid
' derived from the form's client size. BtnDruck_Click sends another new document to the printer,
' using printer settings taken from pubPD. The public grid fields are set in PrintPage and read by
' PaintGrid, so PaintGrid must run after they are computed in the same pass.
Imports System.Drawing.Printing

Public Class FrmQuittungen

    ''' <summary>
    ''' Declared WithEvents, so each assignment of a new PrintDocument moves the PrintPage handler
    ''' to that new instance; both DialogDarstellen and BtnDruck_Click rely on this.
    ''' </summary>
    Private WithEvents MyPrintDocument As New PrintDocument
    ''' <summary>
    ''' Set by DialogDarstellen before the dialog opens; PrintPage reads the start number range,
    ''' page number and logo from it, so it must not be Nothing when a page is rendered.
    ''' </summary>
    Dim MyInhalt As ClassQPrint
    
    Public Enum GridStyle As Integer
        Dots = 0
        Lines = 1
    End Enum
    ''' <summary>
    ''' Grid settings read by PaintGrid; PrintPage overwrites them on every pass, so values set from
    ''' outside before printing do not survive.
    ''' </summary>
    Public myGridStyle As GridStyle
    Public myGridLineWidth As Single
    Public myGridSize As SizeF
    Public myGridColor As Color
    Public myXYRatio As Single
    Public myGridCols As Integer
    Public myGridRows As Integer

    ''' <summary>
    ''' Layout metrics in form pixels, recomputed by PrintPage on each pass and shared with
    ''' PaintGrid; myRand_Y also serves as the moving top edge of the current receipt.
    ''' </summary>
    Public myGridSpalten As Integer
    Public myGridZeilen As Integer
    Public myRand_X As Single
    Public myRand_Y As Single
    Public myBreite As Integer
    Public myHoehe As Integer
    Public myYFaktor As Double

    ''' <summary>
    ''' Holds the Graphics of the page being rendered and is only valid during the PrintPage call
    ''' that set it.
    ''' </summary>
    Public g As Graphics
    Public DebugFlag As Boolean

    ''' <summary>
    ''' Assigning the document to the preview control makes the control render it by raising
    ''' PrintPage, so MyInhalt has to be set first. The DialogResult set by a button both closes the
    ''' modal dialog and becomes the return value.
    ''' </summary>
    Public Function DialogDarstellen(Inhalt As ClassQPrint) As DialogResult
        MyInhalt = Inhalt
        Me.MyPrintDocument = New PrintDocument
        Me.PrintPreviewControl1.Document = MyPrintDocument
        Return ShowDialog()
    End Function

    ''' <summary>
    ''' Draws all receipts from Print_von_StartNr through Print_bis_StartNr onto one page;
    ''' e.HasMorePages stays False, so each job has a single page.
    ''' </summary>
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        Me.DoubleBuffered = True
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Dim myfont20 As New Font("GenericSansSerif", 20, FontStyle.Bold)
        Dim myfont16 As New Font("GenericSansSerif", 16, FontStyle.Bold)
        Dim myfont14 As New Font("GenericSansSerif", 14, FontStyle.Bold)
        Dim myfont10 As New Font("GenericMonospace", 10, FontStyle.Regular)
        Dim myfont09 As New Font("GenericMonospace", 8, FontStyle.Regular)
        Dim myfont12 As New Font("GenericMonospace", 12, FontStyle.Regular)

        Dim myPen As Pen = New Pen(Color.Black, 1.5F)
        Dim myPen2 As Pen = New Pen(Color.Black, 0.5F)
        Dim myPen3 As Pen = New Pen(Color.Red, 0.5F)

        DebugFlag = False
        Dim myGrid As Integer = 0
        Dim x2, y2 As Single
        myGridStyle = GridStyle.Dots
        myGridLineWidth = 1
        myGridColor = Color.Black
        g = e.Graphics

        ' Cell size comes from dividing the form's client area into these column and row counts.
        myGridSpalten = 37 ' Anzahl der Spalten für das Raster => Berechnung der Rastergröße  
        myGridZeilen = 55 ' Anzahl der Zeilen für das Raster => Berechnung der Rastergröße  

        ' 55 / 37 * 1.4095238... is about 2.0952, so the drawing height is the client height
        ' stretched by that factor.
        myYFaktor = myGridZeilen / myGridSpalten * 1.4095238095238096

        ' With the designer client size of 809 x 552, myBreite is 809 and myHoehe is 552 * 2.0952
        ' ≈ 1156.6, stored as 1157 in the Integer field.
        myBreite = Me.ClientSize.Width
        myHoehe = Me.ClientSize.Height * myYFaktor

        ' CInt rounds to whole pixels: 809 / 37 ≈ 21.86 gives 22, and 1157 / 55 ≈ 21.04 gives 21,
        ' so the margins below start two cells in, at 44 and 42.
        myGridSize.Width = CInt(myBreite / myGridSpalten)
        myGridSize.Height = CInt(myHoehe / myGridZeilen)
        x2 = myGridSize.Width
        y2 = myGridSize.Height

        myRand_X = myGridSize.Width * 2
        myRand_Y = y2 * 2

        ' PaintGrid runs only when myGrid is nonzero, and only after the grid fields above are
        ' set.
        If myGrid <> 0 Then PaintGrid(g) 'Raster zeichnen

        ' Vertical step between receipts is 16.5 rows; with a 21-pixel row that is 346.5, which
        ' the Integer conversion rounds to even, giving 346.
        Dim yIncr As Integer = y2 * 16.5

        ' k is zero-based while start numbers are one-based, hence the -1 on both bounds and k + 1
        ' in the printed text; a start greater than the end prints nothing.
        For k As Integer = (Me.MyInhalt.Print_von_StartNr - 1) To (Me.MyInhalt.Print_bis_StartNr - 1)

            ' --- Ordnungszeichen -----------
            g.DrawRectangle(myPen, myRand_X, myRand_Y, myBreite - myRand_X - myRand_X, y2 * 13)
            ' The frame drawn above is 13 rows high; these separators sit 2 and 4 rows below its
            ' top, and the thin line at row 12 from column 16 is the signature line labelled
            ' further down.
            g.DrawLine(myPen, myRand_X, myRand_Y + y2 * 2, myBreite - myRand_X, myRand_Y + y2 * 2)
            g.DrawLine(myPen, myRand_X, myRand_Y + y2 * 4, myBreite - myRand_X, myRand_Y + y2 * 4)
            g.DrawLine(myPen2, (myRand_X + x2 * 16), myRand_Y + y2 * 12, myBreite - myRand_X, myRand_Y + y2 * 12)

            'Beschriftung
            '   Überschrift
            If Len(Veranstalter) > 15 Then
                ' Organizer names longer than 15 characters drop from 20 to 14 point.
                g.DrawString(Veranstalter, myfont14, Brushes.Black, CInt(myRand_X + x2 * (1)), CInt(myRand_Y + y2 * (0.5)))
            Else
                g.DrawString(Veranstalter, myfont20, Brushes.Black, CInt(myRand_X + x2 * (1)), CInt(myRand_Y + y2 * (0.5)))
            End If
            g.DrawString(Programmversion, myfont09, Brushes.Black, CInt(myRand_X + x2 * (22)), CInt(myRand_Y + y2 * (1)))
            g.DrawString("Quittung.: " & DateiKuerzel & " " & Now, myfont09, Brushes.Black, CInt(myRand_X + x2 * (22)), CInt(myRand_Y + y2 * (0.25)))
            g.DrawString("Stempel / Unterschrift des Veranstalters", myfont09, Brushes.Black, CInt(myRand_X + x2 * (16)), CInt(myRand_Y + y2 * (12)))
            ' Text
            g.DrawString("Quittung", myfont20, Brushes.Black, myRand_X + x2 * (14), myRand_Y + CInt(y2 * (0.5)))
            g.DrawString("über Euro " & Startgeld & ",00", myfont20, Brushes.Black, myRand_X + x2 * (11), myRand_Y + CInt(y2 * (2.5)))
            ' Only the length of Ueberschrift1 is checked: over 20 characters uses 14 point
            ' instead of 16, and Ueberschrift2 is appended in both cases.
            If Ueberschrift1.Length > 20 Then
                g.DrawString("für Startgeld: " & Ueberschrift1 & "   " & Ueberschrift2, myfont14, Brushes.Black, myRand_X + x2, myRand_Y + CInt(y2 * (5)))
            Else
                g.DrawString("für Startgeld: " & Ueberschrift1 & "   " & Ueberschrift2, myfont16, Brushes.Black, myRand_X + x2, myRand_Y + CInt(y2 * (5)))
            End If

            ' The club text comes from GetStarterVerein with the zero-based index k.
            g.DrawString("von Startnr. " & (k + 1).ToString & "  " & GetStarterVerein(k), myfont16, Brushes.Black, myRand_X + x2, myRand_Y + CInt(y2 * (7)))
            g.DrawString("Betrag dankend erhalten,", myfont14, Brushes.Black, myRand_X + x2, myRand_Y + CInt(y2 * (9)))
            ' The dotted space stays blank for handwriting; the date is taken when the page is
            ' rendered.
            g.DrawString(".........................., den " & Today, myfont14, Brushes.Black, myRand_X + x2, myRand_Y + CInt(y2 * (11)))
            ' Bild laden
            If MyInhalt.Logo IsNot Nothing Then
                ' The logo is scaled to a fixed 70-pixel width keeping its proportions, e.g. a 140
                ' x 100 image gets newHeight = 70 * (100 / 140) = 50, and the source rectangle
                ' covers the whole image.
                Dim origWidth As Integer = MyInhalt.Logo.Width
                Dim origHeight As Integer = MyInhalt.Logo.Height
                Const newWidth As Integer = 70
                Dim newHeight As Integer = newWidth * (origHeight / origWidth)
                g.DrawImage(MyInhalt.Logo, New RectangleF(myRand_X + CInt(x2 * 28.5), myRand_Y + y2 * (7), newWidth, newHeight), New RectangleF(0, 0, origWidth, origHeight), GraphicsUnit.Pixel)
            End If

            Dim Xneu As Single
            Dim Yneu As Single
            Dim MyBrush As SolidBrush

            Xneu = CInt(myRand_X + x2 * (16))
            Yneu = CInt(myRand_Y + y2 * (13))
            ' Red brush for the cut line between receipts.
            MyBrush = New SolidBrush(Color.Red)

            ' Segments one cell wide are placed every half cell, so they overlap into a continuous
            ' red line myGridLineWidth thick at row 15, two rows below the frame.
            For i As Single = myRand_X To myBreite - myRand_X Step myGridSize.Width / 2
                g.FillRectangle(MyBrush, i, myRand_Y + y2 * (15), x2, myGridLineWidth)
            Next
            MyBrush.Dispose()
            ' After every third receipt (start numbers 3, 6, 9, ...) the page number is printed.
            If (k + 1) Mod 3 = 0 Then g.DrawString("Seite " & Me.MyInhalt.Print_Seite, myfont09, Brushes.Black, myRand_X + x2 * 30, myRand_Y + CInt(y2 * 14.5))

            ' Moves the top edge down for the next receipt; at the example size three receipts
            ' span 3 * 346 = 1038 pixels.
            myRand_Y += yIncr
        Next

        ' The total is the team count divided by 3 and rounded up, so 10 teams give 4 pages.
        lBl_aktSeite.Text = (Me.MyInhalt.Print_Seite).ToString
        lbl_Seitenzahl.Text = ((AnzahlMannschaften + 2) \ 3).ToString
        ' The page's fonts and pens are released once it is drawn.
        myfont20.Dispose() : myfont16.Dispose() : myfont14.Dispose() : myfont10.Dispose() : myfont09.Dispose() : myfont12.Dispose()
        myPen.Dispose() : myPen2.Dispose() : myPen3.Dispose()

    End Sub
    ''' <summary>
    ''' Draws a reference grid from the shared fields, either one dot per cell corner or as lines;
    ''' it needs myRand_X, myRand_Y, myBreite, myHoehe and myGridSize already set by PrintPage.
    ''' </summary>
    Private Sub PaintGrid(ByVal g As Graphics)
        ' Draw the grid on our printable area
        Dim myPen As Pen
        Dim myBrush As SolidBrush
        myPen = New Pen(Me.myGridColor, Me.myGridLineWidth)
        myBrush = New SolidBrush(Me.myGridColor)
        Dim myfont09 As New Font("GenericMonospace", 8, FontStyle.Regular)
        ' Each dot is a myGridLineWidth square at every cell step from the margins out to the full
        ' width and height.
        If Me.myGridStyle = GridStyle.Dots Then
            'Dots style
            For i As Single = Me.myRand_X To Me.myBreite Step Me.myGridSize.Width
                For j As Single = Me.myRand_Y To Me.myHoehe Step Me.myGridSize.Height
                    g.FillRectangle(myBrush, i, j, Me.myGridLineWidth, Me.myGridLineWidth)
                Next
            Next
        Else
            'Lines style
            Dim x2, y2, ybot As Single

            ' In Lines style x2 is the left edge, taken from the vertical margin, and y2 is the
            ' last column start; the names carry meanings different from those in PrintPage.
            x2 = (Me.myGridLineWidth / 2) + Me.myRand_Y
            y2 = Me.myBreite - Me.myRand_Y - (2 * Me.myGridLineWidth)

            ' ------ Vertical Lines (Erste und letzte nur halb) ----------

            Dim z As Integer
            ' With DebugFlag set, axis labels at selected cell counts between 0 and 50 are drawn
            ' along the top and left edges.
            If Me.DebugFlag = True Then
                z = 0
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2), x2)
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2), x2 + z * Me.myGridSize.Height)
                z = 10
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2 + z * Me.myGridSize.Width), x2)
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2), x2 + z * Me.myGridSize.Height)
                z = 20
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2 + z * Me.myGridSize.Width), x2)
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2), x2 + z * Me.myGridSize.Height)
                z = 20
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2 + z * Me.myGridSize.Width), x2)
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2), x2 + z * Me.myGridSize.Height)
                z = 30
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2 + z * Me.myGridSize.Width), x2)
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2), x2 + z * Me.myGridSize.Height)
                z = 37
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2 + z * Me.myGridSize.Width), x2)
                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2), x2 + z * Me.myGridSize.Height)
                z = 50

                g.DrawString(z.ToString, myfont09, Brushes.Black, (x2), x2 + z * Me.myGridSize.Height)


            End If

            g.DrawLine(myPen, (x2), (Me.myRand_Y), (x2), (Me.myHoehe - Me.myGridSize.Width))
            'erste Spalte
            For i As Single = (x2) To y2 Step Me.myGridSize.Width
                g.DrawLine(myPen, i - (Me.myGridLineWidth / 2) + Me.myGridSize.Width, (Me.myRand_Y) + (Me.myGridLineWidth / 2), i - (Me.myGridLineWidth / 2) + Me.myGridSize.Width, (Me.myHoehe - Me.myGridSize.Width))
            Next
            ' letzte Spalte
            g.DrawLine(myPen, Me.myBreite - Me.myGridSize.Width - (Me.myGridLineWidth / 2), (Me.myRand_Y), Me.myBreite - Me.myGridSize.Width - (Me.myGridLineWidth / 2), (Me.myHoehe - Me.myGridSize.Width))

            'Horizontale Linien oberer Rand
            x2 = Me.myRand_Y + (Me.myGridLineWidth / 2)
            g.DrawLine(myPen, ((x2)), (Me.myRand_Y) + (Me.myGridLineWidth / 2), (Me.myBreite - Me.myGridSize.Width), (Me.myRand_Y) + Me.myGridLineWidth / 2)

            'Horizontale Linien unterer Rand
            ybot = Me.myHoehe - Me.myRand_Y - (1 * Me.myGridSize.Height)

            ' Horizontal lines step down one row height at a time from the top margin to one row
            ' above the bottom margin.
            For i As Single = (x2) To (ybot) Step Me.myGridSize.Height
                g.DrawLine(myPen, (x2), i + Me.myGridSize.Width + (Me.myGridLineWidth / 2), (Me.myBreite - Me.myGridSize.Width), i + Me.myGridSize.Width + (Me.myGridLineWidth / 2))
            Next


            g.DrawLine(myPen, (x2), (Me.myHoehe - (Me.myGridLineWidth / 2) - Me.myGridSize.Width), (Me.myBreite - Me.myGridSize.Width) - (Me.myGridLineWidth / 2), (Me.myHoehe - Me.myGridSize.Width) - (Me.myGridLineWidth / 2))

        End If

    End Sub

    ''' <summary>
    ''' Reassigning the WithEvents field makes PrintPage render the printed page exactly as in the
    ''' preview, using printer settings copied from pubPD. Print blocks until the job is spooled;
    ''' then pubPD is disposed and setting DialogResult closes the dialog.
    ''' </summary>
    Private Sub BtnDruck_Click(sender As Object, e As EventArgs) Handles btnDruck.Click

        Me.MyPrintDocument = New PrintDocument
        With MyPrintDocument
            .PrinterSettings = pubPD.PrinterSettings
            .Print()
        End With
        pubPD.Dispose()
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Closes the modal dialog with Cancel without printing.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub


End Class
