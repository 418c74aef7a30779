' Holds one team's standing in the evaluation: place, start number, club, district, the summed
' game and stock points of the team (A) and of its opponents (B), the stock difference and the
' stock quotient. Auswertung_Gesamt sorts a list of these records; the parameterless constructor
' lets XmlSerializer rebuild it.
<Serializable()> _
Public Class Auswertungs_Daten
    Inherits Object

#Region " Meine Variablen"

    ''' <summary>
    ''' Platz is text and gets no value here; in the tests, Sortieren writes the rank as "1", "2",
    ''' "3" after ordering the list.
    ''' </summary>
    Protected myPlatz As String = ""
    ''' <summary>
    ''' StartNr is held as text, so the tests' Team helper passes the number through ToString;
    ''' Reihenfolge reads the ranking back from this field.
    ''' </summary>
    Protected myStartNr As String = ""
    Protected myVerein As String = ""
    Protected myKreis As String = ""
    ''' <summary>
    ''' In the evaluation test, team 1 won 2-0 and 2-0 and lost 0-2, so SpielpunkteA is 4 and
    ''' SpielpunkteB is 2.
    ''' </summary>
    Protected mySpielpunkteA As Integer = 0
    Protected mySpielpunkteB As Integer = 0
    ''' <summary>
    ''' For the same team, the own stock points sum to 20+18+12 = 50 and the opponents' to 10+6+14 =
    ''' 30.
    ''' </summary>
    Protected myStockpunkteA As Integer = 0
    Protected myStockpunkteB As Integer = 0
    ''' <summary>
    ''' Nothing here derives this value from the stock points; callers set it, as the Team helper
    ''' does with StockA - StockB (50 - 30 = 20 in the evaluation row), and the sorts compare it
    ''' after the game points.
    ''' </summary>
    Protected myStockDifferenz As Integer = 0
    Protected myStockquote As Double = 0

    Public Sub New()
        ' Empty Constructor for serialization
    End Sub

#End Region

#Region " Platz "

    ''' <summary>
    ''' Every property only stores and returns its field, with no checks; the ranking and tie rules
    ''' are applied by the sorts in Auswertung_Gesamt.
    ''' </summary>
    Public Overridable Property Platz() As String
        Get
            Return myPlatz
        End Get
        Set(ByVal Value As String)
            myPlatz = Value
        End Set
    End Property

#End Region

#Region " StartNr "

    Public Overridable Property StartNr() As String
        Get
            Return myStartNr
        End Get
        Set(ByVal Value As String)
            myStartNr = Value
        End Set
    End Property

#End Region

#Region " Verein "

    Public Overridable Property Verein() As String
        Get
            Return myVerein
        End Get
        Set(ByVal Value As String)
            myVerein = Value
        End Set
    End Property

#End Region

#Region " Kreis "

    Public Overridable Property Kreis() As String
        Get
            Return myKreis
        End Get
        Set(ByVal Value As String)
            myKreis = Value
        End Set
    End Property

#End Region

#Region " SpielpunkteA "

    Public Overridable Property SpielpunkteA() As Integer
        Get
            Return mySpielpunkteA
        End Get
        Set(ByVal Value As Integer)
            mySpielpunkteA = Value
        End Set
    End Property

#End Region

#Region " SpielpunkteB "

    Public Overridable Property SpielpunkteB() As Integer
        Get
            Return mySpielpunkteB
        End Get
        Set(ByVal Value As Integer)
            mySpielpunkteB = Value
        End Set
    End Property

#End Region

#Region " StockpunkteA "

    Public Overridable Property StockpunkteA() As Integer
        Get
            Return myStockpunkteA
        End Get
        Set(ByVal Value As Integer)
            myStockpunkteA = Value
        End Set
    End Property

#End Region

#Region " StockpunkteB "

    Public Overridable Property StockpunkteB() As Integer
        Get
            Return myStockpunkteB
        End Get
        Set(ByVal Value As Integer)
            myStockpunkteB = Value
        End Set
    End Property

#End Region

#Region " StockDifferenz "

    Public Overridable Property StockDifferenz() As Integer
        Get
            Return myStockDifferenz
        End Get
        Set(ByVal Value As Integer)
            myStockDifferenz = Value
        End Set
    End Property

#End Region

#Region " Stockquote "

    ''' <summary>
    ''' This is the only Double among the point fields, so a quotient keeps its fraction. The list
    ''' row checked by the evaluation test ends at the difference column and does not show it.
    ''' </summary>
    Public Overridable Property Stockquote() As Double
        Get
            Return myStockquote
        End Get
        Set(ByVal Value As Double)
            myStockquote = Value
        End Set
    End Property

#End Region

End Class
