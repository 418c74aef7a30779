' Defines one starting team (start number, club, district and four players) and a list of such
' teams that can be searched, sorted, checked for existing clubs or entries, and saved to or
' loaded from an XML file. StarterDaten keeps its values in protected fields behind overridable
' properties, and the parameterless constructors let XmlSerializer rebuild both classes.
' StarterGesamt.Sortieren sets mySortierenNach before sorting because StarterVergleicher reads it
' on each comparison. XMLSerialize writes the whole list with its entries, and the shared
' XmlDeserialize reads such a file back into a new StarterGesamt.
Imports System.IO
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Collections.Generic

<Serializable()> _
Public Class StarterDaten
    Inherits Object

#Region " Meine Variablen"

	Protected myStartNr As Integer = 0
	Protected myVerein As String = ""
	Protected myKreis As String = ""

	Protected mySchuetze1 As String = ""
	Protected mySchuetze2 As String = ""
	Protected mySchuetze3 As String = ""
    Protected mySchuetze4 As String = ""
	
	Public Sub New()
		' Empty Constructor for serialization
	End Sub
	
	Public Sub New(ByVal StartNr As Integer, ByVal Verein As String, ByVal Kreis As String, ByVal Schuetze1 As String, ByVal Schuetze2 As String, ByVal Schuetze3 As String, ByVal Schuetze4 As String)
        MyBase.New()
		myStartNr = StartNr
		myVerein = Verein
		myKreis = Kreis
		mySchuetze1 = Schuetze1
        	mySchuetze2 = Schuetze2
	        mySchuetze3 = Schuetze3
	        mySchuetze4 = Schuetze4
	End Sub


#End Region

#Region " StarterNr "

	Public Overridable Property StartNr() As Integer
		Get
			Return myStartNr
		End Get
		Set(ByVal Value As Integer)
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

#Region " Schuetze1 "

	Public Overridable Property Schuetze1() As String
		Get
			Return myschuetze1
		End Get
		Set(ByVal Value As String)
			myschuetze1 = Value
		End Set
	End Property

#End Region

#Region " Schuetze2 "

	Public Overridable Property Schuetze2() As String
		Get
			Return myschuetze2
		End Get
		Set(ByVal Value As String)
			myschuetze2 = Value
		End Set
	End Property

#End Region

#Region " Schuetze3 "

	Public Overridable Property Schuetze3() As String
		Get
			Return myschuetze3
		End Get
		Set(ByVal Value As String)
			myschuetze3 = Value
		End Set
	End Property
#End Region

#Region " Schuetze4 "

	Public Overridable Property Schuetze4() As String
		Get
			Return myschuetze4
		End Get
		Set(ByVal Value As String)
			myschuetze4 = Value
		End Set
	End Property
#End Region
End Class

<Serializable()> _
Public Class StarterGesamt
    Inherits List(Of StarterDaten)

	''' <summary>
	''' These signatures match VereinChecken and TeilnehmerChecken, so those methods can be passed
	''' as delegates of these types.
	''' </summary>
	Public Delegate Function VereinCheckenDelegate(ByVal Name As String) As Boolean
	Public Delegate Function TeilnehmerCheckenDelegate(ByVal StartNr As String, ByVal Verein As String) As Boolean
    Public Delegate Function IdentNrCheckenDelegate(ByVal IdentNr As String) As Boolean

	Private mySortierenNach As StarterSortierenNach
	
	Public Sub New()
		' Empty Constructor for serialization
	End Sub
	
	Public Sub New(ByVal collection As ICollection(Of StarterDaten))
		MyBase.New(collection)
	End Sub
	
    ''' <summary>
    ''' Matches each entry's start number, turned into text, and then its club against the VB Like
    ''' pattern Text, which allows wildcards such as * and ?; for Text "1*" the start numbers 1, 12
    ''' and 105 match, as does any club whose name starts with 1. ElseIf adds an entry at most once,
    ''' and the result is a new list holding the same entries.
    ''' </summary>
    Public Function Suchen(Text As String) As StarterGesamt
        Dim MySuchE As New StarterGesamt
        Dim mytempR As StarterDaten

        For Each mytempr In Me
            If mytempr.StartNr.ToString Like Text Then
                MySuchE.Add(mytempr)
            ElseIf mytempr.Verein Like Text Then
                MySuchE.Add(mytempr)
            End If
        Next mytempr

        Return MySuchE
    End Function

	Public Sub Sortieren(ByVal SortierenNach As StarterSortierenNach)
		' The criterion is stored before Sort because StarterVergleicher reads it on every
		' comparison.
		Try
			mySortierenNach = SortierenNach
			Sort(AddressOf StarterVergleicher)
		Catch ex As Exception
			' Exceptions from sorting are not passed to the caller; they only produce this message
			' box.
			MsgBox("Daten nichtsortierbar", MsgBoxStyle.OkOnly, "Fehler")
		End Try
	End Sub
	
	Private Function ZaehleInSpalte(ByVal Spalte As StarterSortierenNach, ByVal Daten As StarterGesamt) As Integer
		
	End Function
	
	' Sortierstrategie
	Private Function StarterVergleicher(ByVal x As StarterDaten, ByVal y As StarterDaten) As Integer
		Try
			Select Case mySortierenNach
				Case StarterSortierenNach.Verein
					Return String.Compare(x.Verein, y.Verein)
				Case StarterSortierenNach.StartNr
					Return x.StartNr.CompareTo(y.StartNr)
				Case StarterSortierenNach.Kreis
					Return String.Compare(x.Kreis, y.Kreis)
				Case Else
					Return String.Compare(x.Verein, y.Verein)
			End Select
		Catch ex As Exception
			Return -1
		End Try
		

	End Function
	''' <summary>
	''' Compares with = and stops at the first entry with this club; an empty list gives False.
	''' </summary>
	Public Function VereinChecken(ByVal Verein As String) As Boolean
		Dim myStarterDaten As StarterDaten

		For Each myStarterDaten In Me
				If myStarterDaten.Verein = Verein Then
					Return True
				End If
				
		Next
		Return False
	End Function


	''' <summary>
	''' StartNr is compared as text, so "7" finds entry 7 but "07" does not. And evaluates both
	''' sides, and both the number and the club must match the same entry.
	''' </summary>
	Public Function TeilnehmerChecken(ByVal StartNr As String, ByVal Verein As String) As Boolean
		Dim myStarterDaten As StarterDaten

		For Each myStarterDaten In Me
				If myStarterDaten.StartNr.ToString = StartNr.ToString And myStarterDaten.Verein = Verein Then
					Return True
				End If
		Next
		Return False
	End Function
	''' <summary>
	''' Writes every entry through its public read-write properties; an existing file with this name
	''' is overwritten.
	''' </summary>
	Public Overloads Sub XMLSerialize(ByVal Dateiname As String)
		' Neue XMLSerializer erstellen
        Dim myXMLSerializer As XmlSerializer = _
               New XmlSerializer(GetType(StarterGesamt))

		' Neuen StreamWriter erstellen
        Dim myStreamWriter As StreamWriter = New StreamWriter(Dateiname)
		myXMLSerializer.Serialize(myStreamWriter, Me)
		myStreamWriter.Flush()
        myStreamWriter.Close()
    End Sub

    ''' <summary>
    ''' Opening the StreamWriter creates or truncates the file, so closing it straight away leaves
    ''' an empty file; nothing is serialized.
    ''' </summary>
    Public Overloads Sub XMLclose(ByVal Dateiname As String)

        Dim myStreamWriter As StreamWriter = New StreamWriter(Dateiname)

        myStreamWriter.Flush()
        myStreamWriter.Close()

    End Sub

    ''' <summary>
    ''' For a file that cannot be deserialized, shows the error and returns an empty StarterGesamt
    ''' rather than Nothing, so callers can iterate the result; the reader is closed in Finally on
    ''' both paths.
    ''' </summary>
    Public Shared Function XmlDeserialize(ByVal Dateiname As String) As StarterGesamt
        ' Neue XMLSerializer erstellen
        Dim myXMLSerializer As XmlSerializer = _
               New XmlSerializer(GetType(StarterGesamt))

        ' Neuen StreamReader erstellen
        Dim myStreamReader As StreamReader = New StreamReader(Dateiname)

        ' Prueft auf Fehler
        Dim myStarterGesamt As StarterGesamt = New StarterGesamt
        Try
            Return CType(myXMLSerializer.Deserialize(myStreamReader), StarterGesamt)
        Catch exep As Exception
            ' Fehler bei XML:
            MsgBox(exep.Message, MsgBoxStyle.Critical, "Fehler in XML-Datei")
            Return myStarterGesamt
        Finally
            myStreamReader.Close()
        End Try

    End Function
End Class
