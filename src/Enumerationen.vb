' Declares three enumerations of sort keys, one for starter lists and two for other lists; each
' numbers its members consecutively from zero.
Public Enum StarterSortierenNach
    StartNr = 0
    Verein = 1
    Kreis = 2
    Kommentar = 3
    Schuetze1 = 4
    Schuetze2 = 5
    Schuetze3 = 6
    Schuetze4 = 7
End Enum
Public Enum AW_SortierenNach
    Rang = 0
    StartNr = 1
    Verein = 2
    Kreis = 3
    SpielpunkteA = 4
    SpielpunkteB = 5
    StockpunkteA = 6
    StockpunkteB = 7
    Stockquote = 8
    StockDifferenz = 9
End Enum
''' <summary>
''' An uninitialized variable of this type holds Spiel, the member with value zero.
''' </summary>
Public Enum BW_SortierenNach
    Spiel = 0
    Bahn = 1
    StartNr = 2
    SpielpunkteLinks = 3
    SpielpunkteRechts = 4
    StockpunkteLinks = 5
    StockpunkteRechts = 6
    StartNrRechts = 7
    Quote = 8
    Differenz = 9
    Verein = 10
End Enum
