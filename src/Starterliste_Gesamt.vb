' Holds a list of Starterlisten_Daten entries that is refilled from the StarterDaten records in
' locStarter_Gesamt and can be reordered by a chosen criterion. Sortieren stores the criterion in
' mySortierenNach before calling List.Sort, and StarterVergleicher reads that field on every
' comparison, so the field must be set before sorting starts.
Imports System
Imports System.Xml.Serialization
Imports System.Collections.Generic

<Serializable()> _
Public Class Starterliste_Gesamt
    Inherits List(Of Starterlisten_Daten)
	
	' Sortierkriterien
	Public Enum StarterListeSortierenNach
		Platz
		Verein
		Kreis
		StartNr
		SpielpunkteA
		SpielpunkteB
		StockpunkteA
		StockpunkteB
		Stockquote
		Disqualifiziert
	End Enum


	''' <summary>
	''' Shared between Sortieren and StarterVergleicher; only Verein, Kreis and StartNr get their
	''' own ordering, and every other value sorts by Verein.
	''' </summary>
	Private mySortierenNach As StarterListeSortierenNach
	
	Public Sub New()
		' Empty Constructor for serialization
	End Sub
	
	Public Sub New(ByVal collection As ICollection(Of Starterlisten_Daten))
		MyBase.New(collection)
	End Sub
	
	Public Sub StarterFiltern(ByVal Starterklasse As String, ByVal GrDiszi As String)
		' Emptied first so that repeated calls replace the list instead of appending to it.
		Clear()
		Dim MySTarter As StarterDaten
		Dim NeuStartNr As Integer
		Dim I As Integer
		For I = 0 To locStarter_Gesamt.Count - 1
			MySTarter = locStarter_Gesamt.Item(I)
			NeuStartNr = MySTarter.StartNr
			If NeuStartNr <> -1 Then
				Dim NeuTeamdaten As Stockturnier.Starterlisten_Daten = New Stockturnier.Starterlisten_Daten
				NeuTeamdaten.Verein = MySTarter.Verein
				NeuTeamdaten.Kreis = MySTarter.Kreis
				NeuTeamdaten.Schuetze1 = MySTarter.Schuetze1
				NeuTeamdaten.Schuetze2 = MySTarter.Schuetze2
				NeuTeamdaten.Schuetze3 = MySTarter.Schuetze3
				NeuTeamdaten.Schuetze4 = MySTarter.Schuetze4
				NeuTeamdaten.StarterNr = NeuStartNr

				Add(NeuTeamdaten)
			End If
		Next I
	End sub

	Public Sub Sortieren(ByVal SortierenNach As StarterListeSortierenNach)
		' An exception raised while sorting is reported, as StarterGesamt.Sortieren does.
		Try
			mySortierenNach = SortierenNach
			Sort(AddressOf StarterVergleicher)
		Catch ex As Exception
			MsgBox("Daten nichtsortierbar", MsgBoxStyle.OkOnly, "Fehler")
		End Try
	End Sub
	
	' Sortierstrategie
	Private Function StarterVergleicher(ByVal x As Starterlisten_Daten, ByVal y As Starterlisten_Daten) As Integer
		Try
			Select Case mySortierenNach
				Case StarterListeSortierenNach.Verein
					Return String.Compare(x.Verein, y.Verein)
				Case StarterListeSortierenNach.Kreis
					Return String.Compare(x.Kreis, y.Kreis)
				Case StarterListeSortierenNach.StartNr
					Return x.StarterNr.CompareTo(y.StarterNr)
				Case Else
					Return String.Compare(x.Verein, y.Verein)
			End Select
		Catch ex As Exception
			' String.Compare puts a Nothing name first, so a failed comparison counts as x before
			' y only where something else throws.
			Return -1
		End Try
		

	End Function

End Class
