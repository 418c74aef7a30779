' Draws one page of team score cards, and the same PrintPage handler serves both the on-screen
' preview and the printer. DialogDarstellen stores the print job, gives the preview control a
' fresh PrintDocument and shows the form modally; the preview control then raises PrintPage to
' render. The handler sizes a 34 by 55 cell grid from the form's client area and stacks up to
' PrintKKProSeite cards on the page. For each card it walks the flat schedule array mySpiegel
' round by round to find the team's lane, opponent and bye rows. The print button reruns the same
' drawing against the printer, using the shared settings in Globales.pubPD, and closes the dialog
' with OK.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text

''' <summary>
''' All layout state lives in public fields that PrintPage rewrites on every render, so their values
''' only mean something during or after a render.
''' </summary>
Public Class FrmKehrkarten

    ''' <summary>
    ''' Print job set by DialogDarstellen. PrintPage reads its start number, cards per page, page
    ''' number and logo, so it must be set before the preview control or Print raises PrintPage.
    ''' </summary>
    Private MyInhalt As ClassKehrPrint
    ''' <summary>
    ''' Schedule array built once, when the form is constructed, from whatever Globales.Spielplan
    ''' holds at that moment. Everything after the first two characters of element 0 is the round
    ''' count, and the round loop reads the array in blocks of BlockLaenge entries starting at index
    ''' 0.
    ''' </summary>
    Public mySpiegel As String() = Globales.GetSpiegel(Globales.Spielplan)
#Region "Deklaration"

    ''' <summary>
    ''' Chooses how PaintGrid draws its helper grid: small squares at each cell corner, or full
    ''' ruled lines.
    ''' </summary>
    Public Enum GridStyle
        Dots
        Lines
    End Enum

    Public myGridStyle As GridStyle
    Public myGridLineWidth As Single
    ''' <summary>
    ''' Size of one grid cell in page units; both sides are whole numbers because PrintPage fills
    ''' them with CInt results.
    ''' </summary>
    Public myGridSize As SizeF
    Public myGridColor As Color
    Public myXYRatio As Single
    Public myGridCols As Integer
    Public myGridRows As Integer
    Public myGridSpalten As Integer
    Public myGridZeilen As Integer
    ''' <summary>
    ''' Left and top margins; myRand_Y is reset to two cell heights on each render.
    ''' </summary>
    Public myRand_X As Single
    Public myRand_Y As Single
    ''' <summary>
    ''' Width and stretched height of the area the grid covers, taken from the form's client size
    ''' rather than from the printed page.
    ''' </summary>
    Public myBreite As Integer
    Public myHoehe As Integer
    Public myYFaktor As Double
    Public DebugFlag As Boolean


    ''' <summary>
    ''' Graphics of the page being rendered; only usable while the PrintPage event that set it is
    ''' running.
    ''' </summary>
    Public g As Graphics
#End Region

    ''' <summary>
    ''' Declared WithEvents, so each new PrintDocument assigned here is wired to
    ''' MyPrintDocument_PrintPage and the previous one is unhooked.
    ''' </summary>
    Private WithEvents MyPrintDocument As New PrintDocument


    ''' <summary>
    ''' Stores the job, gives the preview control a new document to render, and blocks until a
    ''' button sets DialogResult.
    ''' </summary>
    Public Function DialogDarstellen(Inhalt As ClassKehrPrint) As DialogResult

        MyInhalt = Inhalt
        MyPrintDocument = New PrintDocument
        ' Assigning the document makes the preview control build its pages, which raises PrintPage
        ' through the WithEvents field set on the line above.
        PrintPreviewControl1.Document = MyPrintDocument
        Return ShowDialog()
    End Function

    ''' <summary>
    ''' Renders one page. HasMorePages is never set, so each preview or print job has a single page,
    ''' and which cards appear depends only on MyInhalt.
    ''' </summary>
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage

        Me.DoubleBuffered = True
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Dim FrmTitleFont As New Font("GenericSansSerif", 20.0F, FontStyle.Bold)
        Dim HeaderFont2 As New Font("GenericSansSerif", 16.0F, FontStyle.Bold)
        Dim HeaderFont3 As New Font("GenericSansSerif", 14.0F, FontStyle.Bold)
        Dim TextFont As New Font("GenericMonospace", 10.0F, FontStyle.Regular)
        Dim Kehrenfont As New Font("GenericMonospace", 8.0F, FontStyle.Regular)
        Dim KKEckFont As New Font("GenericMonospace", 6.0F, FontStyle.Regular)
        Dim GridPen1 As New Pen(Color.Black, 1.5)
        Dim GridPen2 As New Pen(Color.Black, 0.5)
        Dim RedPen1 As New Pen(Color.Red, 0.5)

        ' With DebugFlag cleared, PaintGrid writes no index labels if it is called.
        DebugFlag = False
        Dim DebugDrucken As Integer = 0

        Me.myGridStyle = GridStyle.Dots
        Me.myGridLineWidth = 3
        Me.myGridColor = Color.Black
        ' Kept in a field so PaintGrid and the drawing below share the current page's surface.
        Me.g = e.Graphics
        ' Every coordinate below is expressed in this grid of 34 columns by 55 rows.
        Me.myGridSpalten = 34
        Me.myGridZeilen = 55


        ' Vertical stretch: 55 / 34 times the constant is about 2.28, so the grid height is about
        ' 2.28 times the client height.
        Me.myYFaktor = Me.myGridZeilen / Me.myGridSpalten * 1.4095238095238096

        ' The grid follows the form's client area, so resizing the dialog changes the size of
        ' everything drawn.
        Me.myBreite = ClientSize.Width
        ' Assigning the Double product to the Integer field rounds it.
        Me.myHoehe = Me.ClientSize.Height * Me.myYFaktor
        ' Worked example with the designer's 800 by 482 client area: 800 / 34 = 23.5, which rounds
        ' to 24; 482 * 2.28 ≈ 1099, and 1099 / 55 ≈ 20, giving cells of 24 by 20.
        Me.myGridSize.Width = CInt(Me.myBreite / Me.myGridSpalten)
        Me.myGridSize.Height = CInt(Me.myHoehe / Me.myGridZeilen)
        Me.myRand_X = 50
        ' Top margin of two cell heights, which is 40 units in the example.
        Me.myRand_Y = myGridSize.Height * 2

        ' Integer copies of the cell size, used for the card coordinates below.
        Dim myGridSize_Width As Integer = Me.myGridSize.Width
        Dim myGridSize_Height As Integer = Me.myGridSize.Height
        '
        If DebugDrucken Then
            PaintGrid(g)
        End If

        ' The round count is everything after the first two characters of the first schedule
        ' entry. It must parse as an integer, and a failure here throws before the Try below, so
        ' its message box does not report it.
        Dim AnzahlRunden As Integer = CInt(mySpiegel(0).Substring(2))
        ' Only the last character of the plan name is read as the lane count, so '8auf3' gives 3.
        Dim BahnenProRunde As Integer = CInt(Globales.Spielplan.Substring(Globales.Spielplan.Length - 1))
        Dim i As Single
        Dim thisDurchgang As Integer
        Dim myKK As String
        Dim bb As Integer

        Dim BahnenStartY As Integer
        Dim ISolidBrush1 As SolidBrush = New SolidBrush(Color.Red)
        Dim VonNr As Integer
        Dim startMySpiegel As Integer = 0

        ' Number of mySpiegel entries per match block; recomputed from the plan name inside the
        ' round loop.
        Dim BlockLaenge As Integer = 4

        Dim myArrSpieler As String
        Dim myArrGegner As String
        Dim myArrEintrag As String
        Dim myBahnenum As String
        '

        Dim KKrahmenoffset, KKyoffset As Integer

        Dim LineKKraderY As Integer
        ' Bottom of a card's frame relative to its top: four header rows plus one row per round,
        ' which is 200 units for 6 rounds of 20-unit rows.
        KKrahmenoffset = myGridSize.Height * (AnzahlRunden + 4)

        ' Vertical distance from one card to the next: the frame plus five rows for the totals
        ' row, footer and gap, 300 units in the same example.
        KKyoffset = myGridSize.Height * (AnzahlRunden + 9)

        Try
        ' Cards are numbered by team; the page shows PrintKKProSeite consecutive team numbers
        ' starting at PrintFromStartNr.
        For vonNr = MyInhalt.PrintFromStartNr To (MyInhalt.PrintFromStartNr + MyInhalt.PrintKKProSeite - 1)

            ' Ends early on the last page when fewer teams remain than there are slots.
            If vonNr > Globales.AnzahlMannschaften Then Exit For

            '---------------------------------------

            '
            myArrSpieler = vonNr.ToString

            ' Each card scans the schedule from the start, because a team's entries are spread
            ' across every round.
            startMySpiegel = 0
            Dim PlatzAufSeite As Integer

            ' Slot index on the page, 0 for the top card. With PrintPageNr 2 and 3 cards per page,
            ' team 5 gives 5 - 3 - 1 = 1, the second slot. This matches the loop only when
            ' PrintFromStartNr equals (PrintPageNr - 1) * PrintKKProSeite + 1.
            PlatzAufSeite = (vonNr - ((MyInhalt.PrintPageNr - 1) * MyInhalt.PrintKKProSeite)) - 1

            ' Top of this card; slot 1 in the example starts at 40 + 300 = 340.
            LineKKraderY = CInt(myRand_Y) + (KKyoffset * PlatzAufSeite)


            ' Outer frame drawn with the heavy pen; its height covers the four header rows plus
            ' one row per round.
            g.DrawRectangle(GridPen1, myRand_X, LineKKraderY, myRand_X + myGridSize_Width * 28, myGridSize_Height * (AnzahlRunden + 4))

            'senkrechte linien

            ' linie links 1
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (1), LineKKraderY + (myGridSize_Height * 2), myRand_X + (myGridSize_Width) * (1), LineKKraderY + KKrahmenoffset)
            'linie fuer stockpunkte
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (2), LineKKraderY + (myGridSize_Height * 2), myRand_X + (myGridSize_Width) * (2), LineKKraderY + KKrahmenoffset)
            ' The heavy divider at column 3 runs from the top, separating the lane, opponent and
            ' starter columns from the ends; thin lines starting at row 2 or 3 leave the band
            ' above them free for the titles.
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width) * (3), LineKKraderY + (myGridSize_Height * 0), myRand_X + (myGridSize_Width) * (3), LineKKraderY + KKrahmenoffset)
            'links schwach
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (4), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (4), LineKKraderY + KKrahmenoffset)

            ' kehren block linie1 linkes eck block2
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (5), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (5), LineKKraderY + KKrahmenoffset)
            'linie3
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (6), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (6), LineKKraderY + KKrahmenoffset)
            'linie 4 summe
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (7), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (7), LineKKraderY + KKrahmenoffset)
            ' Columns 3 to 8 are the six end cells labelled 1 to 6 below; column 9 starts the sum
            ' block.
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (8), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (8), LineKKraderY + KKrahmenoffset)

            'stockpunkte summe
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (9), LineKKraderY + (myGridSize_Height * 2), myRand_X + (myGridSize_Width) * (9), LineKKraderY + KKrahmenoffset)
            'strafpunkte
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (11), LineKKraderY + (myGridSize_Height * 2), myRand_X + (myGridSize_Width) * (11), LineKKraderY + KKrahmenoffset)
            'gewinnpunkte
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (12), LineKKraderY + (myGridSize_Height * 2), myRand_X + (myGridSize_Width) * (12), LineKKraderY + KKrahmenoffset)


            ' The heavy line at column 13 runs one row past the frame to close the right side of
            ' the totals box; column 13 itself holds the round numbers.
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width) * (13), LineKKraderY + (myGridSize_Height * 0), myRand_X + (myGridSize_Width) * (13), LineKKraderY + (myGridSize_Height * (AnzahlRunden + 5)))
            ' Schwarze Linie links gegner
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width) * (14), LineKKraderY + (myGridSize_Height * 0), myRand_X + (myGridSize_Width) * (14), LineKKraderY + KKrahmenoffset)
            'gegner kehren nummern
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (15), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (15), LineKKraderY + KKrahmenoffset)
            ' Opponent end cells take columns 14 to 19, the same six-cell pattern as the card
            ' team's.
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (16), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (16), LineKKraderY + KKrahmenoffset)
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (17), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (17), LineKKraderY + KKrahmenoffset)
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (18), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (18), LineKKraderY + KKrahmenoffset)
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (19), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (19), LineKKraderY + KKrahmenoffset)
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (20), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (20), LineKKraderY + KKrahmenoffset)

            ' gegner stockpunkte Strafe Gewinnpunkte summe Block4

            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (22), LineKKraderY + (myGridSize_Height * 2), myRand_X + (myGridSize_Width) * (22), LineKKraderY + KKrahmenoffset)
            ' Columns 20 to 24 repeat the stick-point sum, penalty and win columns for the
            ' opponent; each row's opponent club text is drawn from column 24.
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (23), LineKKraderY + (myGridSize_Height * 2), myRand_X + (myGridSize_Width) * (23), LineKKraderY + KKrahmenoffset)
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (24), LineKKraderY + (myGridSize_Height * 2), myRand_X + (myGridSize_Width) * (24), LineKKraderY + KKrahmenoffset)

            ' waagerechte linien

            g.DrawLine(GridPen2, myRand_X, LineKKraderY + (myGridSize_Height * 2), myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 2)

            ' This rule starts at column 3, so the lane, opponent and starter titles span two
            ' rows.
            g.DrawLine(GridPen2, myRand_X + (myGridSize_Width) * (3), LineKKraderY + (myGridSize_Height * 3), myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 3)


            ' The heavy rule at row 4 closes the header; round k occupies rows 3 + k to 4 + k.
            g.DrawLine(GridPen1, myRand_X, LineKKraderY + myGridSize_Height * 4, myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 4)

            g.DrawLine(GridPen2, myRand_X, LineKKraderY + (myGridSize_Height * 5), myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 5)
            g.DrawLine(GridPen2, myRand_X, LineKKraderY + (myGridSize_Height * 6), myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 6)
            g.DrawLine(GridPen2, myRand_X, LineKKraderY + (myGridSize_Height * 7), myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 7)
            ' Each If adds the separator at row n + 5 only when there are more than n rounds, so
            ' no separator falls below the frame. With 3 rounds, the row 7 rule above coincides
            ' with the frame bottom.
            If AnzahlRunden > 3 Then
                g.DrawLine(GridPen2, myRand_X, LineKKraderY + (myGridSize_Height * 8), myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 8)
            End If
            If AnzahlRunden > 4 Then
                g.DrawLine(GridPen2, myRand_X, LineKKraderY + myGridSize_Height * 9, myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 9)

            End If

            If AnzahlRunden > 5 Then
                g.DrawLine(GridPen2, myRand_X, LineKKraderY + myGridSize_Height * 10, myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 10)
            End If

            If AnzahlRunden > 6 Then
                g.DrawLine(GridPen2, myRand_X, LineKKraderY + (myGridSize_Height * 11), myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 11)
            End If


            If AnzahlRunden > 7 Then
                g.DrawLine(GridPen2, myRand_X, LineKKraderY + myGridSize_Height * 12, myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 12)
            End If

            If AnzahlRunden > 8 Then
                g.DrawLine(GridPen2, myRand_X, LineKKraderY + myGridSize_Height * 13, myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 13)
            End If

            If AnzahlRunden > 9 Then
                g.DrawLine(GridPen2, myRand_X, LineKKraderY + myGridSize_Height * 14, myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 14)
            End If


            If AnzahlRunden > 10 Then
                g.DrawLine(GridPen2, myRand_X, LineKKraderY + (myGridSize_Height * 15), myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 15)
            End If


            If AnzahlRunden > 11 Then
                g.DrawLine(GridPen2, myRand_X, LineKKraderY + myGridSize_Height * 16, myRand_X + (myGridSize_Width) * (30), LineKKraderY + myGridSize_Height * 16)
            End If

            ' Below the frame, two heavy-edged boxes at columns 9 to 13 and 20 to 24 add one row
            ' for each side's total sums.
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width * 9), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5), myRand_X + (myGridSize_Width * 13), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5))

            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width * 20), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5), myRand_X + (myGridSize_Width * 24), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5))
            ' absatz fuer ausgleich oben
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width * 9), LineKKraderY + myGridSize_Height * (AnzahlRunden + 4), myRand_X + (myGridSize_Width * 9), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5))
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width * 11), LineKKraderY + myGridSize_Height * (AnzahlRunden + 4), myRand_X + (myGridSize_Width * 11), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5))
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width * 12), LineKKraderY + myGridSize_Height * (AnzahlRunden + 4), myRand_X + (myGridSize_Width * 12), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5))
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width * 20), LineKKraderY + myGridSize_Height * (AnzahlRunden + 4), myRand_X + (myGridSize_Width * 20), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5))
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width * 22), LineKKraderY + myGridSize_Height * (AnzahlRunden + 4), myRand_X + (myGridSize_Width * 22), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5))
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width * 23), LineKKraderY + myGridSize_Height * (AnzahlRunden + 4), myRand_X + (myGridSize_Width * 23), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5))
            g.DrawLine(GridPen1, myRand_X + (myGridSize_Width * 24), LineKKraderY + myGridSize_Height * (AnzahlRunden + 4), myRand_X + (myGridSize_Width * 24), LineKKraderY + myGridSize_Height * (AnzahlRunden + 5))


            ' name kopf
            myKK = Globales.GetVerein4StarterNr(vonNr.ToString)

            ' Header row: team number on the left, club name from column 3, and the opponent
            ' caption over the opponent block.
            g.DrawString("Nr. " + vonNr.ToString, HeaderFont2, Brushes.Black, myRand_X, LineKKraderY + CInt(myGridSize_Height * 0.25))
            g.DrawString(myKK, HeaderFont2, Brushes.Black, myRand_X + (myGridSize_Width) * (3), LineKKraderY + CInt(myGridSize_Height * 0.25))
            g.DrawString(" Gegner ", HeaderFont2, Brushes.Black, myRand_X + (myGridSize_Width) * (16), LineKKraderY + CInt(myGridSize_Height * 0.25))

            ' tabelle titel
            g.DrawString("Kehren", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (5), LineKKraderY + CInt(myGridSize_Height * 2.25))


            g.DrawString("Summe", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (9), LineKKraderY + CInt(myGridSize_Height * 2.25))
            'first col stock straf gewinn
            g.DrawString(" Stockp.", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (9), LineKKraderY + CInt(myGridSize_Height * 3.25))

            g.DrawString("Straf", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (11), LineKKraderY + CInt(myGridSize_Height * 2.28))
            g.DrawString("Gew.", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (12), LineKKraderY + CInt(myGridSize_Height * 2.25))

            ' tabelle gegner
            g.DrawString("Kehren", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (16), LineKKraderY + CInt(myGridSize_Height * 2.25))

            ' Column 13 heads the round numbers drawn further down.
            g.DrawString("Sp.", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 2.25))
            g.DrawString("Summe", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (20), LineKKraderY + CInt(myGridSize_Height * 2.25))

            g.DrawString(" Stockp.", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (20), LineKKraderY + CInt(myGridSize_Height * 3.25))

            g.DrawString("Straf", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (22), LineKKraderY + CInt(myGridSize_Height * 2.28))
            g.DrawString("Gew.", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (23), LineKKraderY + CInt(myGridSize_Height * 2.25))

            g.DrawString("Gegner", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (25), LineKKraderY + CInt(myGridSize_Height * 3.25))

            ' second col
            g.DrawString(" Bahn", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (0), LineKKraderY + CInt(myGridSize_Height * 2.25))
            g.DrawString("Geg-", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (1), LineKKraderY + CInt(myGridSize_Height * 2.25))
            g.DrawString("ner", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (1), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString("Anst.", KKEckFont, Brushes.Black, myRand_X + (myGridSize_Width) * (2), LineKKraderY + CInt(myGridSize_Height * 2.25))

            ' third col

            g.DrawString(" 1", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (3), LineKKraderY + CInt(myGridSize_Height * 3.25))
            ' End numbers 1 to 6 sit in row 3 over columns 3 to 8, and over columns 14 to 19 for
            ' the opponent.
            g.DrawString(" 2", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (4), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString(" 3", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (5), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString(" 4", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (6), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString(" 5", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (7), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString(" 6", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (8), LineKKraderY + CInt(myGridSize_Height * 3.25))
            'gegner
            g.DrawString(" 1", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (14), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString(" 2", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (15), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString(" 3", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (16), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString(" 4", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (17), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString(" 5", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (18), LineKKraderY + CInt(myGridSize_Height * 3.25))
            g.DrawString(" 6", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (19), LineKKraderY + CInt(myGridSize_Height * 3.25))

            ' Round numbers at column 13, one per row from row 4; the If chain prints numbers only
            ' for rounds that exist, up to 13.
            g.DrawString(" 1", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 4.25))
            g.DrawString(" 2", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 5.25))
            g.DrawString(" 3", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 6.25))
            If AnzahlRunden > 3 Then
                g.DrawString(" 4", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 7.25))
            End If
            If AnzahlRunden > 4 Then
                g.DrawString(" 5", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 8.25))
            End If
            If AnzahlRunden > 5 Then
                g.DrawString(" 6", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 9.25))
            End If
            If AnzahlRunden > 6 Then
                g.DrawString(" 7", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 10.25))
            End If
            If AnzahlRunden > 7 Then
                g.DrawString(" 8", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 11.25))
            End If
            If AnzahlRunden > 8 Then
                g.DrawString(" 9", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 12.25))
            End If
            If AnzahlRunden > 9 Then
                g.DrawString("10", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 13.25))
            End If
            If AnzahlRunden > 10 Then
                g.DrawString("11", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 14.25))
            End If

            If AnzahlRunden > 11 Then
                g.DrawString("12", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 15.25))
            End If

            If AnzahlRunden > 12 Then
                g.DrawString("13", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (13), LineKKraderY + CInt(myGridSize_Height * 16.25))
            End If


            ' Caption for the totals row under the frame, at row AnzahlRunden + 4.
            g.DrawString("Summen", Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (15), LineKKraderY + CInt(myGridSize_Height * 4.25) + (myGridSize_Height * AnzahlRunden))

            ' OKflag ends the inner search once this round's block for the team has been drawn, or
            ' once an 'x' entry is met.
            Dim OKflag As Boolean = False
            ' For each round, the Do loop walks match blocks from startMySpiegel until one names
            ' the card's team.
            For thisDurchgang = 1 To AnzahlRunden

                OKflag = False
                Do
                    If startMySpiegel = 140 Then
                        startMySpiegel = 140

                    End If
                    ' An 'x' entry at the block start ends the search for this round without
                    ' drawing a row.
                    myArrEintrag = mySpiegel(startMySpiegel)
                    If myArrEintrag <> "x" Then

                        bb = myArrEintrag.Length
                        ' The lane label is the last two characters when the second-to-last one is
                        ' 'B', so an entry ending in 'B3' gives 'B3'; any other entry shows 'B1'.
                        If myArrEintrag.Substring(bb - 2, 1) = "B" Then
                            myBahnenum = myArrEintrag.Substring(bb - 2)
                        Else
                            myBahnenum = "B1"
                        End If
                        ' Block size depends on the plan: 7 entries for '8auf3', 5 for '10auf4',
                        ' otherwise 4. It also decides whether positions +5 and +6 are checked
                        ' below.
                        BlockLaenge = 4
                        If Globales.Spielplan = "8auf3" Then BlockLaenge = 7
                        If Globales.Spielplan = "10auf4" Then BlockLaenge = 5


                        ' Card team at position +1: the opponent is at +2, and the starter column
                        ' gets the card team's own number.
                        If myArrSpieler = mySpiegel(startMySpiegel + 1) Then
                            ' Row text sits a quarter cell below the top of row 3 + k. With
                            ' 20-unit cells, round 2 of the card at 340 is drawn at 340 + 100 + 5
                            ' = 445.
                            BahnenStartY = LineKKraderY + (3 + thisDurchgang) * myGridSize_Height + CInt(myGridSize_Height * 0.25)
                            myArrGegner = mySpiegel(startMySpiegel + 2)
                            myKK = Globales.GetVerein4StarterNr(myArrGegner)
                            g.DrawString(myBahnenum, Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * 0, BahnenStartY)

                            g.DrawString(myArrGegner, Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (1), BahnenStartY)
                            g.DrawString(myArrSpieler, Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (2), BahnenStartY)
                            g.DrawString(myKK, Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (24), BahnenStartY)
                            OKflag = True

                        ElseIf myArrSpieler = mySpiegel(startMySpiegel + 2) Then
                            '
                            BahnenStartY = LineKKraderY + (3 + thisDurchgang) * myGridSize_Height + CInt(myGridSize_Height * 0.25)
                            ' Card team at position +2: the opponent is at +1, and the starter
                            ' column shows that opponent's number, so in both cases the team at +1
                            ' is entered as the starter.
                            myArrGegner = mySpiegel(startMySpiegel + 1)
                            myKK = Globales.GetVerein4StarterNr(myArrGegner)

                            g.DrawString(myBahnenum, Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * 0, BahnenStartY)
                            g.DrawString(myArrGegner, Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (1), BahnenStartY)
                            g.DrawString(myArrGegner, Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * 2, BahnenStartY)
                            g.DrawString(myKK, Kehrenfont, Brushes.Black, myRand_X + (myGridSize_Width) * (24), BahnenStartY)
                            OKflag = True

                        ElseIf myArrSpieler = mySpiegel(startMySpiegel + 3) Then

                            ' Card team at position +3: the round is a bye, so the row is filled
                            ' light grey from just inside the left frame edge across 30 columns
                            ' and labelled.
                            BahnenStartY = LineKKraderY + (3 + thisDurchgang) * myGridSize_Height
                            ISolidBrush1.Color = Color.LightGray
                            g.FillRectangle(ISolidBrush1, myRand_X + myGridLineWidth, BahnenStartY, (myGridSize_Width * 30) - myGridLineWidth, myGridSize_Height)
                            g.DrawString("Aussetzer", HeaderFont3, Brushes.Black, myRand_X + (myGridSize_Width) * (5), BahnenStartY)
                            OKflag = True

                        ElseIf myArrSpieler = mySpiegel(startMySpiegel + 4) Then


                            ' Position +4 is handled the same way as a bye row.
                            BahnenStartY = LineKKraderY + (3 + thisDurchgang) * myGridSize_Height
                            ISolidBrush1.Color = Color.LightGray
                            g.FillRectangle(ISolidBrush1, myRand_X + myGridLineWidth, BahnenStartY, (myGridSize_Width * 30) - myGridLineWidth, myGridSize_Height)
                            g.DrawString("Aussetzer", HeaderFont3, Brushes.Black, myRand_X + (myGridSize_Width) * (5), BahnenStartY)
                            OKflag = True

                        End If

                        ' aussetzer hier LightGray
                        If BlockLaenge > 4 Then
                            ' Only blocks larger than 4 have positions +5 and +6, and a match
                            ' there is greyed as a bye in the same way.
                            If myArrSpieler = mySpiegel(startMySpiegel + 5) Then
                                BahnenStartY = LineKKraderY + (3 + thisDurchgang) * myGridSize_Height
                                ISolidBrush1.Color = Color.LightGray
                                g.FillRectangle(ISolidBrush1, myRand_X + myGridLineWidth, BahnenStartY, (myGridSize_Width * 30) - myGridLineWidth, myGridSize_Height)
                                g.DrawString("Aussetzer", HeaderFont3, Brushes.Black, myRand_X + (myGridSize_Width) * (5), BahnenStartY)
                                OKflag = True
                            ElseIf myArrSpieler = mySpiegel(startMySpiegel + 6) Then

                                BahnenStartY = LineKKraderY + (3 + thisDurchgang) * myGridSize_Height
                                ISolidBrush1.Color = Color.LightGray
                                g.FillRectangle(ISolidBrush1, myRand_X + myGridLineWidth, BahnenStartY, (myGridSize_Width * 30) - myGridLineWidth, myGridSize_Height)
                                g.DrawString("Aussetzer", HeaderFont3, Brushes.Black, myRand_X + (myGridSize_Width) * (5), BahnenStartY)
                                OKflag = True

                            End If

                        End If
                        ' Steps to the next block of the same size. A matching block also advances
                        ' here, which does no harm because the round's start is recomputed after
                        ' the loop.
                        startMySpiegel = startMySpiegel + BlockLaenge

                    Else
                        ' An 'x' stops the search; BlockLaenge keeps its earlier value, and the
                        ' jump below uses it.
                        OKflag = True

                    End If
                Loop Until OKflag = True
                ' Each round spans BlockLaenge * BahnenProRunde entries. For '8auf3' that is 7 * 3 =
                ' 21, so round 2 begins at index 21.
                startMySpiegel = BlockLaenge * BahnenProRunde * thisDurchgang
            Next

            ' Footer under the frame: organiser and file tag on the left at rows AnzahlRunden + 4
            ' and + 5, with version and print date from column 25.
            g.DrawString(Globales.Veranstalter, TextFont, Brushes.Black, CInt(myRand_X), CInt(LineKKraderY + myGridSize_Height * 4.25) + (myGridSize_Height * AnzahlRunden))
            g.DrawString(Globales.DateiKuerzel, Kehrenfont, Brushes.Black, CInt(myRand_X), CInt(LineKKraderY + myGridSize_Height * 5.25) + (myGridSize_Height * AnzahlRunden))
            g.DrawString(Globales.Programmversion, Kehrenfont, Brushes.Black, CInt(myRand_X + (myGridSize_Width) * (25)), CInt(LineKKraderY + myGridSize_Height * 4.25) + (myGridSize_Height * AnzahlRunden))
            ' Concatenating Today() with text converts the date using the current culture's
            ' format.
            g.DrawString("Druck am: " + Today(), Kehrenfont, Brushes.Black, CInt(myRand_X + (myGridSize_Width) * (25)), CInt(LineKKraderY + myGridSize_Height * 5.25) + (myGridSize_Height * AnzahlRunden))

            '
            '----Logo             ------------------------

            Dim w, h As Integer

            ' The logo is optional; without it, only the footer text is drawn.
            If Not MyInhalt.Logo Is Nothing Then

                Dim bmW, bmh As Integer
                bmW = MyInhalt.Logo.Width
                bmh = MyInhalt.Logo.Height

                w = 26
                ' The logo is 26 units wide and keeps its aspect ratio: a 200 by 100 pixel image
                ' gives h = 26 * 0.5 = 13.
                h = w * (bmh / bmW)
                ' The whole bitmap is scaled into the target rectangle at column 28.5, in the
                ' card's header band.
                g.DrawImage(MyInhalt.Logo, New RectangleF(CInt(myRand_X + (myGridSize_Width) * (28.5)), LineKKraderY + CInt(myGridSize_Height * 0.2), w, h), New RectangleF(0, 0, bmW, bmh), GraphicsUnit.Pixel)
            End If

            ' The shared brush was switched to light grey for bye rows, so it is set back to red
            ' for the separator dots.
            ISolidBrush1.Color = Color.Red

            ' Dotted separator below the card: small squares every half cell width across the grid
            ' width, every 12 units with 24-unit cells.
            For i = myRand_X To myBreite - 1 Step myGridSize.Width / 2
                g.FillRectangle(ISolidBrush1, i, CInt(myRand_Y) + (LineKKraderY + myGridSize_Height * (AnzahlRunden + 5)), myGridLineWidth, myGridLineWidth)
            Next
        Next

        Catch ex As Exception
            ' Any failure while drawing cards ends the page and shows the message, with the
            ' current schedule index in the title to help locate the entry that stopped the scan.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Fehler" + CStr(startMySpiegel))
        End Try
        ' The page's fonts, pens and brush are released once it is drawn.
        FrmTitleFont.Dispose() : HeaderFont2.Dispose() : HeaderFont3.Dispose() : TextFont.Dispose() : Kehrenfont.Dispose() : KKEckFont.Dispose()
        GridPen1.Dispose() : GridPen2.Dispose() : RedPen1.Dispose() : ISolidBrush1.Dispose()

    End Sub

    ''' <summary>
    ''' Overlays the layout grid on the page, as corner dots or as ruled lines depending on
    ''' myGridStyle, using the sizes and margins PrintPage has just computed.
    ''' </summary>
    Private Sub PaintGrid(ByVal g As Graphics)

        Dim FrmTitleFont As New Font("GenericSansSerif", 20.0F, FontStyle.Bold)
        Dim HeaderFont2 As New Font("GenericSansSerif", 16.0F, FontStyle.Bold)
        Dim HeaderFont3 As New Font("GenericSansSerif", 14.0F, FontStyle.Bold)
        Dim TextFont As New Font("GenericMonospace", 10.0F, FontStyle.Regular)
        Dim Kehrenfont As New Font("GenericMonospace", 8.0F, FontStyle.Regular)
        Dim KKEckFont As New Font("GenericMonospace", 6.0F, FontStyle.Regular)
        Dim GridPen1 As New Pen(Me.myGridColor, Me.myGridLineWidth)
        Dim ISolidBrush1 As SolidBrush = New SolidBrush(Me.myGridColor)

        Dim GrSizeHt As Integer = CInt(Me.myGridSize.Height)
        Dim GrSizeWd As Integer = CInt(Me.myGridSize.Width)

        If Me.myGridStyle = GridStyle.Dots Then

            ' One square of side myGridLineWidth at every cell corner, from the margins to the far
            ' edges of the grid.
            For i As Single = Me.myRand_X To myBreite Step Me.myGridSize.Width
                For j As Single = Me.myRand_Y To myHoehe Step Me.myGridSize.Height
                    g.FillRectangle(ISolidBrush1, i, j, Me.myGridLineWidth, Me.myGridLineWidth)
                Next
            Next

        Else

            ' Start offset of half the pen width plus the top margin, also used here as the
            ' horizontal start.
            Dim corrValue As Single = Me.myGridLineWidth / 2 + Me.myRand_Y
            Dim LPosEnde As Single = Me.myBreite - Me.myRand_Y - 2 * Me.myGridLineWidth

            Dim X_Zaehl As Integer

            ' With DebugFlag set, cell indices from 0 to 50 are written along the top and left
            ' edges as reference marks.
            If Me.DebugFlag Then

                X_Zaehl = 0
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue, corrValue)
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue, corrValue + (X_Zaehl * Me.myGridSize.Height))
                X_Zaehl = 10
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue + (X_Zaehl * GrSizeWd), corrValue)
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue, corrValue + (X_Zaehl * Me.myGridSize.Height))

                X_Zaehl = 20
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue + (X_Zaehl * GrSizeWd), corrValue)
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue, corrValue + (X_Zaehl * Me.myGridSize.Height))

                X_Zaehl = 20
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue + (X_Zaehl * GrSizeWd), corrValue)
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue, corrValue + (X_Zaehl * Me.myGridSize.Height))
                X_Zaehl = 30
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue + (X_Zaehl * GrSizeWd), corrValue)
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue, corrValue + (X_Zaehl * Me.myGridSize.Height))
                X_Zaehl = 37
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue + (X_Zaehl * GrSizeWd), corrValue)
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue, corrValue + (X_Zaehl * Me.myGridSize.Height))
                X_Zaehl = 50
                g.DrawString(X_Zaehl.ToString(), Kehrenfont, Brushes.Black, corrValue, corrValue + (X_Zaehl * Me.myGridSize.Height))

            End If


            ' 1/2 linienspitze
            g.DrawLine(GridPen1, corrValue, Me.myRand_Y, corrValue, Me.myHoehe - GrSizeWd)

            ' Vertical lines one cell width apart, each shifted left by half the pen width.
            For i As Single = corrValue To LPosEnde Step GrSizeWd
                g.DrawLine(GridPen1, i - (Me.myGridLineWidth / 2) + GrSizeWd, Me.myRand_Y + Me.myGridLineWidth / 2, i - (Me.myGridLineWidth / 2) + GrSizeWd, Me.myHoehe - GrSizeWd)

            Next

            ' letzte vertikale linielinks
            g.DrawLine(GridPen1, Me.myBreite - GrSizeWd - Me.myGridLineWidth / 2, Me.myRand_Y, Me.myBreite - GrSizeWd - Me.myGridLineWidth / 2, Me.myHoehe - GrSizeWd)

            '------------------------------------------------
            'rand vertikal links
            corrValue = Me.myRand_Y + Me.myGridLineWidth / 2
            Dim LPosCol As Single = Me.myHoehe
            Const faktorVert As Integer = 1


            g.DrawLine(GridPen1, corrValue, Me.myRand_Y + Me.myGridLineWidth / 2, CSng(Me.myBreite - GrSizeWd), Me.myRand_Y + Me.myGridLineWidth / 2)


            ' Horizontal lines stop one cell height above the grid height minus the margin, spaced
            ' one cell height apart.
            LPosCol = Me.myHoehe - Me.myRand_Y - (faktorVert * GrSizeHt)
            For j As Single = corrValue To LPosCol Step GrSizeHt

                g.DrawLine(GridPen1, corrValue, j + GrSizeWd + Me.myGridLineWidth / 2, CSng(Me.myBreite - GrSizeWd), j + GrSizeWd + Me.myGridLineWidth / 2)

            Next

            ' Closing bottom line of the ruled grid.
            g.DrawLine(GridPen1, corrValue, Me.myHoehe - Me.myGridLineWidth / 2 - GrSizeWd, Me.myBreite - GrSizeWd - Me.myGridLineWidth / 2, Me.myHoehe - GrSizeWd - Me.myGridLineWidth / 2)

            '--- letztes Quadrat 

        End If

    End Sub

    Private Sub FrmKehrkarten_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub


    ''' <summary>
    ''' Printing runs the same PrintPage drawing on a new document; assigning it to the WithEvents
    ''' field rewires the handler.
    ''' </summary>
    Private Sub BtnDruck_Click(sender As Object, e As EventArgs) Handles btnDruck.Click
        Try
            MyPrintDocument = New PrintDocument
            With MyPrintDocument
                ' The printer choice comes from the shared Globales.pubPD settings, which are
                ' disposed once printing returns.
                .PrinterSettings = Globales.pubPD.PrinterSettings
                .Print()
            End With
            Globales.pubPD.Dispose()

            ' Setting DialogResult closes the modal form, so DialogDarstellen returns OK. If
            ' printing fails, its message is shown and the dialog stays open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Fehler")

        End Try

    End Sub


    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' Closes the modal form; DialogDarstellen returns Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub
End Class
