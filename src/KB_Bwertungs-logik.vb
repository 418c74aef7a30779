' Holds the per-game results and the lists that store, sort and save them. BW_Daten records one
' game: game number, lane, the start numbers on the left and right, each side's game and stock
' points, and a stock difference. Bewertung_Gesamt is the list that games are added to, sorted by
' a key chosen per call, and written to or read from an XML file; the nested Bewertungen list
' offers a participant lookup and the same file calls. Both lists use XmlSerializer, which stores
' the public read/write properties of BW_Daten rather than its fields.
''' <summary>
''' Serves only as a container for the enum and the nested list; it has no members of its own.
''' </summary>
Public Class Bwertungs_logik

    ''' <summary>
    ''' Members take the values 0 to 8 in declaration order; the sorting further down uses
    ''' BW_SortierenNach, which is a separate type.
    ''' </summary>
    Public Enum BewertungSortierenNach
        Spiel
        Bahn
        StartNr
        Verein
        SpielpunkteEigene
        SpielpunkteGegner
        StockpunkteEigene
        StockpunkteGegener
        GegnerNr
    End Enum
    <System.Serializable()>
    Public Class Bewertungen

        Inherits System.Collections.Generic.List(Of BW_Daten)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies the references from collection into the new list; the BW_Daten objects themselves
        ''' are shared, not cloned.
        ''' </summary>
        Public Sub New(ByVal collection As System.Collections.Generic.ICollection(Of BW_Daten))
            MyBase.New(collection)
        End Sub
        Public Delegate Function IdentNrCheckenDelegate(ByVal IdentNr As String) As Boolean
        ''' <summary>
        ''' Returns True as soon as an entry has StartNrLinks equal to StartNr and the same SpielNr;
        ''' an empty list, or a team that appears only on the right side, gives False. Both values
        ''' are compared as text, which for integers matches a numeric test: start 5 in game 2
        ''' matches an entry with StartNrLinks 5 and SpielNr 2.
        ''' </summary>
        Public Function TeilnehmerChecken(ByVal StartNr As Integer, ByVal SpielNr As Integer) As Boolean
            Dim myResult As Boolean
            For Each myDaten As BW_Daten In Me
                If myDaten.StartNrLinks.ToString = StartNr.ToString And myDaten.SpielNr.ToString = SpielNr.ToString Then
                    myResult = True
                    Exit For
                End If
            Next
            Return myResult
        End Function

        ''' <summary>
        ''' Writes the whole list to Dateiname as XML; the StreamWriter replaces any existing file,
        ''' so the file holds exactly the current list and nothing appended.
        ''' </summary>
        Public Sub XMLSerialize(ByVal Dateiname As String)

            Dim SerializerObj As New System.Xml.Serialization.XmlSerializer(GetType(Bewertungen))


            Dim WriteFileStream As New System.IO.StreamWriter(Dateiname)

            ' Serialisieren Sie die Datei und schließen Sie den TextWriter.
            Try
                SerializerObj.Serialize(WriteFileStream, Me)
                WriteFileStream.Flush()
            Finally
                WriteFileStream.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Creating the StreamWriter truncates the file, and nothing is written before it is
        ''' closed, so after this call the file is empty.
        ''' </summary>
        Public Sub XMLclose(ByVal Dateiname As String)

            Dim WriteFileStream As New System.IO.StreamWriter(Dateiname)

            WriteFileStream.Flush()
            WriteFileStream.Close()
        End Sub

        ''' <summary>
        ''' Reads a Bewertung_Gesamt, not a Bewertungen, from the file. Content that does not parse
        ''' as that type shows a message and yields a new empty list, so callers get an empty result
        ''' instead of an exception. The StreamReader is opened before the Try, so a missing file
        ''' throws to the caller.
        ''' </summary>
        Public Shared Function XmlDeserialize(ByVal Dateiname As String) As Bewertung_Gesamt
            Dim DeserializerObj As New System.Xml.Serialization.XmlSerializer(GetType(Bewertung_Gesamt))
            Dim ReadFileStream As New System.IO.StreamReader(Dateiname)
            Dim myBewertungen As New Bewertung_Gesamt

            ' Deserialisieren Sie die Datei und schließen Sie den TextReader.
            Try
                Return DirectCast(DeserializerObj.Deserialize(ReadFileStream), Bewertung_Gesamt)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Fehler in XML-Datei")
                Return myBewertungen
            Finally
                ' Finally also runs after the Return inside the Try, so the reader is closed on
                ' both paths.
                ReadFileStream.Close()
            End Try

        End Function
    End Class


End Class
'____________________________________________________________________________________________________________________________________
<System.Serializable()> _
Public Class BW_Daten
    ''' <summary>
    ''' Fields are Protected and the properties Overridable, so a subclass may read them directly or
    ''' replace the accessors; XmlSerializer writes only the properties, not these fields.
    ''' </summary>
    Protected mySpielNr As Integer
    Protected myBahnNr As Integer
    Protected myStartNrLinks As Integer
    Protected myStartNrRechts As Integer
    Protected mySpielPunkteLinks As Integer
    Protected mySpielPunkteRechts As Integer
    Protected myStockPunkteLinks As Integer
    Protected myStockpunkteRechts As Integer
    ''' <summary>
    ''' Stored as given; nothing in this class derives it from the stock points, so callers must
    ''' keep it consistent with them.
    ''' </summary>
    Protected myStockDifferenz As Integer

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to rebuild the objects when reading a
    ''' file.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' All nine arguments are Integer, so a wrong order still compiles; the order is game, lane,
    ''' left and right start number, left and right game points, left and right stock points,
    ''' difference.
    ''' </summary>
    Public Sub New(ByVal SpielNr As Integer, _
                       ByVal BahnNr As Integer, _
                       ByVal StartNrLinks As Integer, _
                       ByVal StartNrRechts As Integer, _
                       ByVal SpielPunkteLinks As Integer, _
                       ByVal SpielPunkteRechts As Integer, _
                       ByVal StockPunkteLinks As Integer, _
                       ByVal StockpunkteRechts As Integer, _
                       ByVal StockDifferenz As Integer)
        Me.mySpielNr = SpielNr
        Me.myBahnNr = BahnNr
        Me.myStartNrLinks = StartNrLinks
        Me.myStartNrRechts = StartNrRechts
        Me.mySpielPunkteLinks = SpielPunkteLinks
        Me.mySpielPunkteRechts = SpielPunkteRechts
        Me.myStockPunkteLinks = StockPunkteLinks
        Me.myStockpunkteRechts = StockpunkteRechts
        Me.myStockDifferenz = StockDifferenz
    End Sub
    ''' <summary>
    ''' Each property is what XmlSerializer writes and reads, under the property name as element
    ''' name; renaming one makes older files load with that value left at 0.
    ''' </summary>
    Public Overridable Property StartNrLinks() As Integer
        Get
            Return Me.myStartNrLinks
        End Get
        Set(ByVal value As Integer)
            myStartNrLinks = value
        End Set
    End Property
    Public Overridable Property SpielNr() As Integer
        Get
            Return Me.mySpielNr
        End Get
        Set(ByVal value As Integer)
            mySpielNr = value
        End Set
    End Property
    Public Overridable Property BahnNr() As Integer
        Get
            Return Me.myBahnNr
        End Get
        Set(ByVal value As Integer)
            myBahnNr = value
        End Set
    End Property

    Public Overridable Property StartNrRechts() As Integer
        Get
            Return Me.myStartNrRechts
        End Get
        Set(ByVal value As Integer)
            myStartNrRechts = value
        End Set
    End Property

    Public Overridable Property SpielPunkteLinks() As Integer
        Get
            Return Me.mySpielPunkteLinks
        End Get
        Set(ByVal value As Integer)
            mySpielPunkteLinks = value
        End Set
    End Property

    Public Overridable Property SpielPunkteRechts() As Integer
        Get
            Return Me.mySpielPunkteRechts
        End Get
        Set(ByVal value As Integer)
            mySpielPunkteRechts = value
        End Set
    End Property
    Public Overridable Property StockPunkteLinks() As Integer
        Get
            Return Me.myStockPunkteLinks
        End Get
        Set(ByVal value As Integer)
            myStockPunkteLinks = value
        End Set
    End Property

    Public Overridable Property StockPunkteRechts() As Integer
        Get
            Return Me.myStockpunkteRechts
        End Get
        Set(ByVal value As Integer)
            myStockpunkteRechts = value
        End Set
    End Property
    Public Overridable Property StockDifferenz() As Integer
        Get
            Return Me.myStockDifferenz
        End Get
        Set(ByVal value As Integer)
            myStockDifferenz = value
        End Set
    End Property

End Class
'____________________________________________________________________________________________________________________________________


<System.Serializable()> _
Public Class Bewertung_Gesamt
    Inherits System.Collections.Generic.List(Of BW_Daten)

    ''' <summary>
    ''' Sort key for BW_Vergleicher; the comparer takes no key argument, so Sortieren must store the
    ''' key here before calling Sort.
    ''' </summary>
    Private MySortierenNach As BW_SortierenNach
    Private ReadOnly MyAktBewertung As BW_Daten

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Appends the game without checking for a duplicate game or start number, and returns True in
    ''' every case.
    ''' </summary>
    Public Function NeuesSpiel(ByVal myBW As BW_Daten) As Boolean

        Me.Add(myBW)

        Return True
    End Function

    'Neu 07.07.08 
    Public Sub Sortieren(ByVal SortierenNach As BW_SortierenNach)
        ' Stores the key first, since the comparer reads it from the field; errors during the sort
        ' end in a message box and leave the list as far as Sort got.
        Try
            Me.MySortierenNach = SortierenNach
            ' List.Sort is not stable, so entries with equal keys may change their relative order
            ' from one sort to the next.
            Me.Sort(AddressOf Me.BW_Vergleicher)
        Catch ex As Exception
            MsgBox("Daten nichtsortierbar", MsgBoxStyle.OkOnly, "Fehler")
        End Try

    End Sub
    ''' <summary>
    ''' Returns a negative number when x belongs before y. Left game and stock points sort
    ''' descending because x and y are swapped: left game points 4 and 2 give 2.CompareTo(4) = -1,
    ''' so the 4 comes first. The other keys sort ascending, and a key without its own case falls
    ''' back to StartNrLinks.
    ''' </summary>
    Private Function BW_Vergleicher(ByVal x As BW_Daten, ByVal y As BW_Daten) As Integer
        Try
            Select Case MySortierenNach
                Case BW_SortierenNach.StartNr
                    Return x.StartNrLinks.CompareTo(y.StartNrLinks)
                Case BW_SortierenNach.Spiel
                    Return x.SpielNr.CompareTo(y.SpielNr)
                Case BW_SortierenNach.Bahn
                    Return x.BahnNr.CompareTo(y.BahnNr)
                Case BW_SortierenNach.SpielpunkteLinks
                    Return y.SpielPunkteLinks.CompareTo(x.SpielPunkteLinks)
                Case BW_SortierenNach.StockpunkteLinks
                    Return y.StockPunkteLinks.CompareTo(x.StockPunkteLinks)
                Case BW_SortierenNach.SpielpunkteRechts
                    Return x.SpielPunkteRechts.CompareTo(y.SpielPunkteRechts)
                Case BW_SortierenNach.StockpunkteRechts
                    Return x.StockPunkteRechts.CompareTo(y.StockPunkteRechts)
                Case BW_SortierenNach.StartNrRechts
                    Return x.StartNrRechts.CompareTo(y.StartNrRechts)
                Case BW_SortierenNach.Differenz, BW_SortierenNach.Quote
                    Return x.StockDifferenz.CompareTo(y.StockDifferenz)
                Case Else
                    Return x.StartNrLinks.CompareTo(y.StartNrLinks)
            End Select

        Catch ex As Exception
            ' A null entry makes the property access throw; that pair is then reported as x before
            ' y.
            Return -1
        End Try


    End Function

    ''' <summary>
    ''' Same loading as Bewertungen.XmlDeserialize, with the file name in the message; content that
    ''' does not parse yields a new empty list.
    ''' </summary>
    Shared Function XmlDeserialize(ByVal Dateiname As String) As Bewertung_Gesamt

        Dim DeserializerObj As New System.Xml.Serialization.XmlSerializer(GetType(Bewertung_Gesamt))
        Dim ReadFileStream As New System.IO.StreamReader(Dateiname)
        Dim myBewertungen As New Bewertung_Gesamt

        ' Deserialisieren Sie die Datei und schließen Sie den TextReader.
        Try
            Return DirectCast(DeserializerObj.Deserialize(ReadFileStream), Bewertung_Gesamt)
        Catch ex As Exception
            MsgBox("Fehler in XML-Datei: " + Dateiname)
            Return myBewertungen
        Finally
            ReadFileStream.Close()
        End Try

    End Function

    ''' <summary>
    ''' Exceptions while serializing are shown in a message box and not rethrown, so the method
    ''' returns normally either way.
    ''' </summary>
    Public Sub XMLSerialize(ByVal Dateiname As String)

        Dim SerializerObj As New System.Xml.Serialization.XmlSerializer(GetType(Bewertung_Gesamt))
        Dim WriteFileStream As New System.IO.StreamWriter(Dateiname)
        Try
            ' Serialisieren Sie die Datei und schließen Sie den TextWriter.
            SerializerObj.Serialize(WriteFileStream, Me)
            WriteFileStream.Flush()

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            WriteFileStream.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Opens and closes the file without writing anything, which leaves it empty.
    ''' </summary>
    Public Sub XMLclose(ByVal Dateiname As String)

        Dim WriteFileStream As New System.IO.StreamWriter(Dateiname)

        WriteFileStream.Flush()
        WriteFileStream.Close()

    End Sub

End Class
