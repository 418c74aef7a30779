' Draws lane score cards onto print pages, up to four per page, and shows them in a preview inside
' a modal dialog that ends with either printing or cancelling. DialogDarstellen stores the print
' content and attaches a fresh PrintDocument to the preview. Each page render then runs the
' PrintPage handler, which reads the start game and lane from that content, looks up the players
' in the MySpiegel string array and lays out each card on a grid derived from the form's client
' width. FindPos maps a game-lane key to its array position, and PaintGrid can draw a helper grid
' over the page. The print button renders the same cards again through a new PrintDocument sent to
' the printer.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Public Class FrmBahnkarten

    ' Damit wird der Code einfacher zu warten
    ' Default- Werte zum Testen

    ' Grid-Eigenschaften

    Dim MyInhalt As ClassBahnPrint
    ''' <summary>
    ''' Filled by the field initializer when the form instance is created, so it reflects
    ''' Globales.Spielplan at that moment, not at the time DialogDarstellen is called. PrintPage
    ''' reads the two entries that follow each "S&lt;game&gt;B&lt;lane&gt;" key as the card's left
    ''' and right player.
    ''' </summary>
    Public MySpiegel() As String = Globales.GetSpiegel(Globales.Spielplan)
    Public MyGridStyle As GridStyle
    Public MyGridLineWidth As Single
    Public MyGridSize As SizeF
    Public MyGridColor As Color
    Public MyXYRatio As Single
    Public MyGridCols As Integer
    Public MyGridRows As Integer
    Public MyGridSpalten As Integer
    Public MyGridZeilen As Integer
    ''' <summary>
    ''' Margins in page units. PrintPage sets both to 40 before drawing, so every card and grid
    ''' position is offset by them.
    ''' </summary>
    Public MyRand_X As Single
    Public MyRand_Y As Single
    ''' <summary>
    ''' Derived in PrintPage from the form's client width, not from the page bounds. The height
    ''' applies the portrait A4 ratio 1.404, so an 800-wide client gives 1123.
    ''' </summary>
    Public MyBreite As Integer
    Public MyHoehe As Integer
    Public MyYFaktor As Double
    ''' <summary>
    ''' Set after each render to the tournament file name plus " Bahnkarte " and the page number.
    ''' </summary>
    Public MyPrintSeitenname As String
    ' Debug Infos werden mitdruckt
    Public DebugFlag As Boolean

    ' Andere Eigentliche Bahnkarten Werte
    Public G As Graphics

    ''' <summary>
    ''' Selects how PaintGrid draws: a square of the line width at each grid point, or continuous
    ''' lines.
    ''' </summary>
    Public Enum GridStyle
        Dots
        Lines
    End Enum

    ''' <summary>
    ''' Declared WithEvents so that the Handles clause on the PrintPage handler follows whichever
    ''' PrintDocument is currently assigned, including the new ones created in DialogDarstellen and
    ''' in the print button.
    ''' </summary>
    Private WithEvents MyPrintDocument As PrintDocument = New PrintDocument

    ''' <summary>
    ''' MyInhalt must be set before the document is attached, because the preview renders through
    ''' the PrintPage handler, which reads the start game, lane and page numbers from it. The result
    ''' is Cancel or OK, as set by the two buttons.
    ''' </summary>
    Public Function DialogDarstellen(Inhalt As ClassBahnPrint) As DialogResult
        MyInhalt = Inhalt
        MyPrintDocument = New PrintDocument
        PrintPreviewControl1.Document = MyPrintDocument
        Return Me.ShowDialog()
    End Function

    ''' <summary>
    ''' Renders one page per call. e.HasMorePages is never set, so each preview or Print yields a
    ''' single page. Up to four cards are drawn top to bottom, starting at the game and lane given
    ''' by MyInhalt and advancing one lane per card.
    ''' </summary>
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        Dim SpielBahn As String
        Dim StartNrLinks As String
        Dim StartNrRechts As String
        Dim ltr As Integer
        Dim Gesamt As Integer
        Dim Spiel As Integer
        Dim Bahn As Integer
        Dim VereinRechts As String = ""
        Dim VereinLinks As String = ""

        Me.DoubleBuffered = True
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

        Dim myFontTitel As New Font("GenericSansSerif", 20, FontStyle.Bold)
        Dim myFontKopf As New Font("GenericSansSerif", 16, FontStyle.Bold)
        Dim myFontSpielerstand As New Font("GenericSansSerif", 14, FontStyle.Bold)
        Dim myFontText As New Font("GenericMonospace", 10, FontStyle.Regular)
        Dim myFontTextSmall As New Font("GenericMonospace", 8, FontStyle.Regular)
        Dim myFontTextTiny As New Font("GenericMonospace", 6, FontStyle.Regular)

        ' Dieser Pen wird für das Streichergitter eingesetzt
        Dim myStrichPen As Pen = New Pen(Color.Black, 1.5)
        Dim myLinePen0 As Pen = New Pen(Color.Black, 0.5)
        Dim myLinePen1 As Pen = New Pen(Color.Red, 0.5)

        ' Vorgabe Grid-Einstellungen
        DebugFlag = False
        ' The line width is also the edge length of the red separator dots and of the dots drawn
        ' by PaintGrid.
        MyGridLineWidth = 3
        MyGridColor = Color.Black

        ' e.Graphics is only valid during this event, so G may be drawn on only while the handler
        ' or PaintGrid runs from it.
        G = e.Graphics

        ' 20 columns by 40 rows of cells span the page; all card coordinates below are given in
        ' these cell units.
        MyGridSpalten = 20
        MyGridZeilen = 40
        ' Diese Grid-Seitenbreite: Hoehe Werte sind fix für DIN A4 Hochformat, egal wie viele Spalten
        MyYFaktor = (MyGridZeilen / MyGridSpalten) * 1.404761904761905

        '------------------------------------------------
        MyBreite = Me.ClientSize.Width
        ' Example: a client width of 800 gives a height of CInt(800*1.404)=1123, a cell width of
        ' 800/20=40 and a cell height of CInt(1123/40)=28.
        MyHoehe = CInt(MyBreite * 1.404)
        '------------------------------------------------

        ' Kleinste Gridgröße bestimmen, zugleich Linienbreite der Markierungspunkte
        MyGridSize.Width = CInt(MyBreite / MyGridSpalten)
        Dim gridsize_x As Integer = CInt(MyGridSize.Width)
        Dim gridsize_y As Integer = CInt(MyHoehe / MyGridZeilen)

        ' Eigentliche Bahnkartenwerte und Daten


        MyRand_X = 40
        MyRand_Y = 40


        ' So wird das gewünschte Grid als Gitter angezeigt
        Dim gridCount As Integer = 0
        MyGridStyle = GridStyle.Lines
        If gridCount <> 0 Then
            PaintGrid(G)
        End If

        ' Feld für Gesamtpunkte ausrechnen


        Gesamt = MySpiegel(0).Substring(2)

        ' Spiel is the game and Bahn the lane of the page's first card; both advance as cards are
        ' drawn.
        Spiel = MyInhalt.PrintvonSpiel
        Bahn = MyInhalt.PrintvonBahn

        ' Any exception while drawing is shown in a message box. Whatever was drawn before it
        ' stays on the page, and the page labels below are then not updated.
        Try
            ' ++++++++++++++++++++++++++++++++++++++
            ' Die große Bahnkartenschleife 
            ' ++++++++++++++++++++++++++++++++++++++
            For sk As Integer = 1 To 4  'Globales.AnzahlBahnen
                ' Lookup key: for example, game 2 lane 3 gives "S2B3".
                SpielBahn = "S" & Spiel.ToString & "B" & Bahn.ToString

                ' For game 1 lane 1, position 0 is used directly instead of being searched.
                If Spiel = 1 And Bahn = 1 Then
                    ltr = 0
                Else
                    ltr = FindPos(MySpiegel, SpielBahn)
                End If
                ' Keeps the reads at ltr+1 and ltr+2 inside the array; with 10 entries, ltr may be
                ' at most 6.
                If ltr <= MySpiegel.Length - 4 Then

                    ' Die Position der akt. Bahnkarten ist in Y-Richtung jewilige 10 Gridzeilen*char 8,25 dahinter 
                    Dim akt_Pos As Integer = CInt(MyRand_Y) + (gridsize_y * 10 * (sk - 1))
                    ' Rahmen - Anfang      
                    G.DrawRectangle(myStrichPen, MyRand_X, akt_Pos, CInt(MyRand_X + (MyGridSize.Width * 17)), CInt(gridsize_y * 8.25))
                    ' Kopfdaten - Strich 
                    G.DrawLine(myStrichPen, MyRand_X, akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 18), akt_Pos + (gridsize_y * 1))
                    ' Horizontale Querlinien
                    G.DrawLine(myLinePen0, MyRand_X, akt_Pos + (gridsize_y * 2), MyRand_X + (MyGridSize.Width * 18), akt_Pos + (gridsize_y * 2))
                    ' Offsets from the card top in cell rows: names at 0.25, end numbers and total
                    ' headings at 1.25, deductions at 3.25, signature labels at 6.25, footer at
                    ' 7.25. With the example cell sizes, the frame is 720 by 231, and the card
                    ' tops fall at y 40, 320, 600 and 880.
                    G.DrawLine(myLinePen0, MyRand_X, akt_Pos + (gridsize_y * 3), MyRand_X + (MyGridSize.Width * 18), akt_Pos + (gridsize_y * 3))
                    G.DrawLine(myLinePen0, MyRand_X, akt_Pos + (gridsize_y * 4), MyRand_X + (MyGridSize.Width * 18), akt_Pos + (gridsize_y * 4))
                    G.DrawLine(myLinePen0, MyRand_X, akt_Pos + (gridsize_y * 7), MyRand_X + (MyGridSize.Width * 18), akt_Pos + (gridsize_y * 7))
                    ' Horizontale Querlinien Unterschrift
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 6), akt_Pos + (gridsize_y * 6), MyRand_X + (MyGridSize.Width * 8), akt_Pos + (gridsize_y * 6))
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 14), akt_Pos + (gridsize_y * 6), MyRand_X + (MyGridSize.Width * 16), akt_Pos + (gridsize_y * 6))

                    ' Querlinien - links davon
                    G.DrawLine(myLinePen0, MyRand_X + CInt(MyGridSize.Width * 0.5), akt_Pos + (gridsize_y * 6), MyRand_X + CInt(MyGridSize.Width * 5.5), akt_Pos + (gridsize_y * 6))
                    ' Querlinien rechts davon
                    G.DrawLine(myLinePen0, MyRand_X + CInt(MyGridSize.Width * 8.5), akt_Pos + (gridsize_y * 6), MyRand_X + CInt(MyGridSize.Width * 13.5), akt_Pos + (gridsize_y * 6))

                    ' Vertikale Linien Kopfdaten
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 1), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 1), akt_Pos + (gridsize_y * 3))
                    ' Columns 0 to 6 hold the left player's six ends and columns 6 to 8 the left
                    ' total. The line at column 6 runs down to row 6, so it also divides the
                    ' signature area.
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 2), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 2), akt_Pos + (gridsize_y * 3))
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 3), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 3), akt_Pos + (gridsize_y * 3))
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 4), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 4), akt_Pos + (gridsize_y * 3))
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 5), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 5), akt_Pos + (gridsize_y * 3))
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 6), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 6), akt_Pos + (gridsize_y * 6))
                    ' Mittlerer Strich      
                    G.DrawLine(myStrichPen, MyRand_X + (MyGridSize.Width * 8), akt_Pos + (gridsize_y * 0), MyRand_X + (MyGridSize.Width * 8), akt_Pos + (gridsize_y * 7))
                    ' vertikale Linien Kopfdaten
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 9), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 9), akt_Pos + (gridsize_y * 3))
                    ' The right half mirrors the left: ends in columns 8 to 14 and the total in 14
                    ' to 16. Columns 16 to 18 carry the game and lane numbers.
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 10), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 10), akt_Pos + (gridsize_y * 3))
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 11), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 11), akt_Pos + (gridsize_y * 3))
                    ' --> akt_Pos  -12-
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 12), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 12), akt_Pos + (gridsize_y * 3))
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 13), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 13), akt_Pos + (gridsize_y * 3))
                    G.DrawLine(myLinePen0, MyRand_X + (MyGridSize.Width * 14), akt_Pos + (gridsize_y * 1), MyRand_X + (MyGridSize.Width * 14), akt_Pos + (gridsize_y * 6))
                    ' Rechter Strich
                    G.DrawLine(myStrichPen, MyRand_X + (MyGridSize.Width * 16), akt_Pos + (gridsize_y * 0), MyRand_X + (MyGridSize.Width * 16), akt_Pos + (gridsize_y * 7))

                    ' Hier müssen ggf. die Vereine ausgefeilt werden, wer wo spielt
                    StartNrLinks = MySpiegel(ltr + 1)
                    ' The entry right after the key is printed on the left half and the one after
                    ' that on the right half, each followed by its GetVerein4StarterNr result.
                    StartNrRechts = MySpiegel(ltr + 2)

                    VereinRechts = GetVerein4StarterNr(StartNrRechts)
                    VereinLinks = GetVerein4StarterNr(StartNrLinks)

                    ' 1. Zeile oben links 
                    G.DrawString(StartNrLinks & "  " & VereinLinks, myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 0.5)), CInt(akt_Pos + (gridsize_y * 0.25)))
                    ' 1. Zeile oben rechts
                    G.DrawString(StartNrRechts & "  " & VereinRechts, myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 8.5)), CInt(akt_Pos + gridsize_y * 0.25))
                    ' Die Move-Koordinaten beziehen sich auf den Rand
                    ' 8 Zeile ... Seite links
                    G.DrawString("linke Seite Anspieler und Schreiber", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 0.5)), CInt(akt_Pos + (gridsize_y * 7.25)))
                    ' Linke und Rechte Unterschriftszeile
                    G.DrawString("Unterschrift von " & VereinRechts, myFontTextTiny, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 0.5)), akt_Pos + CInt(gridsize_y * 6.25))
                    ' Each signature label names the opposite half's entry: the left line carries
                    ' VereinRechts and the right line VereinLinks.
                    G.DrawString("Unterschrift von " & VereinLinks, myFontTextTiny, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 8.5)), akt_Pos + CInt(gridsize_y * 6.25))
                    ' Die Move-Koordinaten beziehen sich auf den Rand
                    ' 8 Zeile ... Seite rechts
                    G.DrawString(Programmversion, myFontTextSmall, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 14)), akt_Pos + CInt(gridsize_y * 7.25))
                    ' Organiser and file code sit at row 8.5, just below the 8.25-row frame.
                    G.DrawString(Veranstalter & "  " & DateiKuerzel, myFontTextTiny, Brushes.Black, CInt(MyRand_X), CInt(akt_Pos + (gridsize_y * 8.5)))
                    ' Spiel - Bahn
                    G.DrawString("Spiel  " & Spiel.ToString, myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 16)), CInt(akt_Pos + (gridsize_y * 0.25)))
                    G.DrawString("Bahn  " & Bahn.ToString, myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 16)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    ' Zeile Gesamt
                    G.DrawString("Gesamt", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 6)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("Gesamt", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 14)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    '' Zeile Abzug
                    G.DrawString("Abzüge/Strafpunkte    -", myFontTextSmall, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 3.25)), CInt(akt_Pos + (gridsize_y * 3.25)))
                    G.DrawString("Abzüge/Strafpunkte    -", myFontTextSmall, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 11.25)), CInt(akt_Pos + (gridsize_y * 3.25)))

                    ' Auflistung der Bahnfelder 1-6 / + Delta-Wertungspunkte der nächsten Werte
                    G.DrawString("1", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 0.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("2", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 1.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("3", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 2.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("4", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 3.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("5", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 4.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("6", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 5.25)), CInt(akt_Pos + (gridsize_y * 1.25)))

                    G.DrawString("1", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 8.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("2", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 9.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("3", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 10.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("4", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 11.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("5", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 12.25)), CInt(akt_Pos + (gridsize_y * 1.25)))
                    G.DrawString("6", myFontText, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 13.25)), CInt(akt_Pos + (gridsize_y * 1.25)))

                    ' Seite Aktuelle Darstellung und Von Gesamt Darstellung am unteren rechten Rand
                    G.DrawString("Seite " & MyInhalt.PrintSeitenNr, myFontTextTiny, Brushes.Black, CInt(MyRand_X + (MyGridSize.Width * 17)), CInt(akt_Pos + (gridsize_y * 8.5)))

                    If MyInhalt.PrintSeitenNr > 5 Then
                        ' Hier stehenbleiben - Seitenende erreicht..
                        sk = sk
                    End If

                    Dim grad As Single = CInt(MyRand_Y + (gridsize_y * 14))

                    Dim x As Single

                    ' A dotted red separator runs one row below each card, at row 9. It uses
                    ' 3-unit squares every half cell from the left margin up to MyBreite - 1; in
                    ' the example, x = 40, 60 … 780 gives 38 dots.
                    Dim redbrush As SolidBrush = New SolidBrush(Color.Red)
                    redbrush.Color = Color.Red

                    ' Waagerechte Feinlinien zwischen den einzelnen Bahnkarten
                    For x = (MyRand_X) To (MyBreite - 1) Step MyGridSize.Width / 2
                        G.FillRectangle(redbrush, x, akt_Pos + (gridsize_y * 9), MyGridLineWidth, MyGridLineWidth)
                    Next x
                    ' Ist eine Bahn erreicht, wird weitergeschaltet
                    If Bahn = Globales.AnzahlBahnen Then
                        ' After the last lane, the next card starts at lane 1 of the following
                        ' game. With 6 lanes, a page starting at game 2 lane 5 shows S2B5, S2B6,
                        ' S3B1 and S3B2.
                        Bahn = 1
                        Spiel = Spiel + 1
                    Else
                        Bahn = Bahn + 1
                    End If
                Else
                    ' Setting the loop variable to 4 makes Next end the loop, so the remaining
                    ' card slots on the page stay empty.
                    sk = 4  ' Abbruchbedingung durch unzuöässigen Wert laden...
                End If
            Next

            ' The dialog's page labels show MyInhalt's values as they were at the most recently
            ' rendered page.
            lBl_aktSeite.Text = MyInhalt.PrintSeitenNr.ToString
            lbl_Seitenzahl.Text = MyInhalt.PrintSeitenzahl.ToString
            MyPrintSeitenname = Globales.Turn_Filename & " Bahnkarte " & MyInhalt.PrintSeitenNr.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A linear scan that returns the index of the first entry equal to the key, or 255 when none
    ''' matches. Whole strings are compared, so "S1B1" does not match "S1B10".
    ''' </summary>
    Private Function FindPos(ByVal MySpiegel() As String, ByVal Str_SpielBahn As String) As Integer
        ' Es darf nur ein einziges Item in der Liste gefunden werden

        For lt As Integer = 0 To MySpiegel.Length - 1
            If MySpiegel(lt) = Str_SpielBahn Then
                Return lt
            End If
        Next

        Return 255
    End Function

    ''' <summary>
    ''' Draws a helper grid from the margin, cell size, line width and colour fields, so it must run
    ''' after PrintPage has set them. The Dots style places a square at each grid point; the Lines
    ''' style draws vertical and then horizontal lines.
    ''' </summary>
    Private Sub PaintGrid(ByVal g As Graphics)

        ' Fonts definieren
        Dim myFontTitel As New Font("GenericSansSerif", 20, FontStyle.Bold)
        Dim myFontKopf As New Font("GenericSansSerif", 16, FontStyle.Bold)
        Dim myFontSpielerstand As New Font("GenericSansSerif", 14, FontStyle.Bold)
        Dim myFontText As New Font("GenericMonospace", 10, FontStyle.Regular)
        Dim myFontTextSmall As New Font("GenericMonospace", 8, FontStyle.Regular)
        Dim myFontTextTiny As New Font("GenericMonospace", 6, FontStyle.Regular)

        ' Dieser Pen wird für das Gitter benutzt
        Dim gridPen As Pen = New Pen(MyGridColor, MyGridLineWidth)
        Dim gridBrush As SolidBrush = New SolidBrush(MyGridColor)

        ' Punkt-Gitter malen
        Dim X, Y As Single

        If MyGridStyle = GridStyle.Dots Then
            ' Fixed Size Dots
            For X = MyRand_X To MyBreite Step MyGridSize.Width
                For Y = MyRand_Y To MyHoehe Step MyGridSize.Height
                    g.FillRectangle(gridBrush, X, Y, MyGridLineWidth, MyGridLineWidth)
                Next
            Next
            ' Linien-Gitter malen. Einen halben Punkt weiter links zeichnen um
            ' die linke Kante nicht zu überzeichnen. Auch Rechts einen halben
            ' Punkt kürzer zeichnen

        Else   ' GridStyle.Lines
            Dim Gridanfang As Single
            ' The grid starts half a line width inside the margin: with a width of 3 and a margin
            ' of 40, that is 41.5.
            Gridanfang = MyGridLineWidth / 2 + MyRand_Y
            ' grid nicht ganz bis ende wegen Seitenkopf (Zeilenanzahl mal Höhe)...
            Dim gridende As Single = MyBreite - MyRand_Y - 2 * MyGridLineWidth

            ' With DebugFlag set, labels at cell counts 0, 10, 20, 30, 37 and 50 are written along
            ' the top and left edges to check positions against the layout.
            If DebugFlag Then
                Dim X_Zaehl As Integer = 0

                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang, Gridanfang)            ' Grid 0
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang, Gridanfang + (X_Zaehl * MyGridSize.Height))
                X_Zaehl = 10
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang + (X_Zaehl * MyGridSize.Width), Gridanfang)
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang, Gridanfang + (X_Zaehl * MyGridSize.Height))
                X_Zaehl = 20

                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang + (X_Zaehl * MyGridSize.Width), Gridanfang)
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang, Gridanfang + (X_Zaehl * MyGridSize.Height))
                X_Zaehl = 20
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang + (X_Zaehl * MyGridSize.Width), Gridanfang)
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang, Gridanfang + (X_Zaehl * MyGridSize.Height))
                X_Zaehl = 30
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang + (X_Zaehl * MyGridSize.Width), Gridanfang)
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang, Gridanfang + (X_Zaehl * MyGridSize.Height))
                X_Zaehl = 37
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang + (X_Zaehl * MyGridSize.Width), Gridanfang)
                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang, Gridanfang + (X_Zaehl * MyGridSize.Height))
                X_Zaehl = 50

                g.DrawString(X_Zaehl.ToString, myFontTextSmall, Brushes.Black, Gridanfang, Gridanfang + (X_Zaehl * MyGridSize.Height))
            End If

            ' Erste Vertikale Linie, d.h. das vordere Doppelte Grid
            ' --------------------------------------------------------------------------------
            g.DrawLine(gridPen, Gridanfang, MyRand_Y, Gridanfang, MyHoehe - MyGridSize.Width)
            ' Each vertical line is drawn one cell to the right of the loop value and shifted left
            ' by half the line width. It runs from the top margin down to one cell width above
            ' MyHoehe.
            For X = Gridanfang To gridende Step MyGridSize.Width
                g.DrawLine(gridPen, (X - MyGridLineWidth / 2) + MyGridSize.Width, MyRand_Y + (MyGridLineWidth / 2), (X - MyGridLineWidth / 2) + MyGridSize.Width, MyHoehe - MyGridSize.Width)    ' X - halbe Linienbreite als Versatz links, nur vertikal
            Next X
            ' Vertikale Linien - mit letztem Grid dichtmachen
            ' -----------------------------------------------
            g.DrawLine(gridPen, MyBreite - MyGridSize.Width - (MyGridLineWidth / 2), MyRand_Y, MyBreite - MyGridSize.Width - (MyGridLineWidth / 2), MyHoehe - MyGridSize.Width)    ' X - halbe Linienbreite als Versatz links, nur vertikal

            ' ------------------------------
            ' Waagerechte Linien - oberste Kante
            ' ---------------------------------------------------------------------------------
            Gridanfang = MyRand_Y + (MyGridLineWidth / 2)
            g.DrawLine(gridPen, Gridanfang, MyRand_Y + (MyGridLineWidth / 2), MyBreite - MyGridSize.Width, MyRand_Y + (MyGridLineWidth / 2))
            ' freier Rand wird 1 Grid höher angelegt
            For Y = Gridanfang To (MyHoehe - MyRand_Y - 1 * MyGridSize.Height) Step MyGridSize.Height
                g.DrawLine(gridPen, Gridanfang, (Y + MyGridSize.Width) + (MyGridLineWidth / 2), MyBreite - MyGridSize.Width, (Y + MyGridSize.Width) + (MyGridLineWidth / 2))    ' start mit einem Grid tiefer
            Next Y
            ' Waagerechte Linien - unterste Kante
            ' -------------------------------------------------------------------------------
            g.DrawLine(gridPen, Gridanfang, MyHoehe - (MyGridLineWidth / 2) - MyGridSize.Width, MyBreite - MyGridSize.Width - (MyGridLineWidth / 2), MyHoehe - MyGridSize.Width - (MyGridLineWidth / 2))
        End If

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' On a modal form, setting DialogResult closes it, and ShowDialog in DialogDarstellen
        ' returns Cancel.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BtnDruck_Click(sender As Object, e As EventArgs) Handles btnDruck.Click
        ' Replacing the WithEvents field re-attaches the PrintPage handler, so the printer
        ' receives the same card layout as the preview. The preview control keeps the document it
        ' was given.
        MyPrintDocument = New PrintDocument
        With MyPrintDocument
            ' Printer settings are copied from pubPD, which is disposed right after printing, so
            ' later code cannot rely on pubPD again.
            .PrinterSettings = pubPD.PrinterSettings
            .Print()
        End With
        pubPD.Dispose()
        ' OK closes the dialog and becomes the return value of DialogDarstellen.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
