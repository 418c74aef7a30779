' Holds the data of one starting team: start number, club, district, a reserve entry and four
' player names. Each value sits in a protected field behind an overridable property, so derived
' classes can read the fields directly or change how the properties behave.
''' <summary>
''' Marked serializable so the runtime serializers can write and read the protected fields.
''' </summary>
<Serializable()>
Public Class Starterlisten_Daten

    Protected myStarterNr As Integer
    Protected myVerein As String
    Protected myKreis As String
    Protected myReserve As String
    Protected mySchuetze1 As String
    Protected mySchuetze2 As String
    Protected mySchuetze3 As String
    Protected mySchuetze4 As String

    ''' <summary>
    ''' Leaves StarterNr at 0 and every string Nothing until the properties are set.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies the given start number and texts into the backing fields exactly as passed, without
    ''' trimming or Nothing checks, so a Nothing name stays Nothing.
    ''' </summary>
    Public Sub New(ByVal SIndex As Integer, ByVal StarterNr As Integer, ByVal Verein As String, ByVal Kreis As String, ByVal Reserve As String, ByVal Schuetze1 As String, ByVal Schuetze2 As String,
                   ByVal Schuetze3 As String, ByVal Schuetze4 As String)

        myVerein = Verein
        myKreis = Kreis
        myReserve = Reserve
        mySchuetze1 = Schuetze1
        mySchuetze2 = Schuetze2
        myStarterNr = StarterNr
        mySchuetze3 = Schuetze3
        mySchuetze4 = Schuetze4

    End Sub

    ''' <summary>
    ''' Each property is a plain get and set over its field with no validation, so StarterNr accepts
    ''' any integer, including 0 or negative values.
    ''' </summary>
    Public Overridable Property StarterNr As Integer
        Get
            Return myStarterNr
        End Get
        Set(ByVal Value As Integer)
            myStarterNr = Value
        End Set
    End Property

    Public Overridable Property Verein As String
        Get
            Return myVerein
        End Get
        Set(ByVal Value As String)
            myVerein = Value
        End Set
    End Property
    Public Overridable Property Kreis As String
        Get
            Return myKreis
        End Get
        Set(ByVal Value As String)
            myKreis = Value
        End Set
    End Property
    Public Overridable Property Reserve As String
        Get
            Return myReserve
        End Get
        Set(ByVal Value As String)
            myReserve = Value
        End Set
    End Property
    Public Overridable Property Schuetze1 As String
        Get
            Return mySchuetze1
        End Get
        Set(ByVal Value As String)
            mySchuetze1 = Value
        End Set
    End Property
    Public Overridable Property Schuetze2 As String
        Get
            Return mySchuetze2
        End Get
        Set(ByVal Value As String)
            mySchuetze2 = Value
        End Set
    End Property

    Public Overridable Property Schuetze3 As String
        Get
            Return mySchuetze3
        End Get
        Set(ByVal Value As String)
            mySchuetze3 = Value
        End Set
    End Property
    Public Overridable Property Schuetze4 As String
        Get
            Return mySchuetze4
        End Get
        Set(ByVal Value As String)
            mySchuetze4 = Value
        End Set
    End Property

End Class
