' Ranks the teams of a tournament. Auswertung_Gesamt is a list of per-team totals that is ordered
' by a chosen key and then given places. Sortieren uses List.Sort with a comparer that reads its
' key from a field, while Bubble and Bubble_Okt22 sort in place by swapping neighbours until a
' pass makes no swap. The default branch of Bubble_Okt22 ranks by game points, then stock
' difference, then own stock points, then the direct game, which FindDirekterVergleich and
' GetDirekterVergleich look up in Globales.locBW_Gesamt while progress is shown on
' FrmAuswertung.TSSL2. Places are written by Sortieren and by the default branch of both bubble
' methods.
Imports System.Windows.Forms

''' <summary>
''' Serializable list of per-team totals; it adds sorting and place numbering to List(Of
''' Auswertungs_Daten).
''' </summary>
<System.Serializable()> _
Public Class Auswertung_Gesamt
    Inherits System.Collections.Generic.List(Of Auswertungs_Daten)

    ''' <summary>
    ''' Key read by AW_Vergleicher; Sortieren sets it right before Sort, since the comparer takes no
    ''' key argument.
    ''' </summary>
    Private MyAWSortierenNach As AW_SortierenNach

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies the references from collection; the Auswertungs_Daten objects are shared with the
    ''' source.
    ''' </summary>
    Public Sub New(ByVal collection As System.Collections.Generic.ICollection(Of Auswertungs_Daten))
        MyBase.New(collection)
    End Sub

    'Neu 08.07.08 alt
    Public Sub Sortieren(ByVal SortierenNach As AW_SortierenNach)
        ' Sorts by the chosen key, then numbers the entries 1 to n as Platz, but only for
        ' SpielpunkteA and Rang; every other key sets Platz to Nothing, so a sort by StartNr or
        ' Verein clears earlier places.
        Try
            Me.MyAWSortierenNach = SortierenNach
            ' List.Sort is not stable, so tied entries may come out in any order and receive their
            ' places in that order.
            Me.Sort(AddressOf Me.AW_Vergleicher)
            For i = 0 To Me.Count - 1
                If SortierenNach = AW_SortierenNach.SpielpunkteA Or SortierenNach = AW_SortierenNach.Rang Then
                    Me(i).Platz = (i + 1).ToString
                Else
                    Me(i).Platz = Nothing
                End If
            Next

        Catch ex As Exception
            MsgBox("Daten nichtsortierbar", MsgBoxStyle.OkOnly, "Fehler")
        End Try
    End Sub

    ''' <summary>
    ''' Returns a negative number when x goes first, using the key in MyAWSortierenNach. StartNr
    ''' sorts ascending; Rang and any key without its own case order by StockpunkteA ascending, for
    ''' example 12 before 15.
    ''' </summary>
    Private Function AW_Vergleicher(ByVal x As Auswertungs_Daten, ByVal y As Auswertungs_Daten) As Integer
        Try
            Select Case MyAWSortierenNach
                Case AW_SortierenNach.SpielpunkteA
                    ' More game points first; equal game points put the higher stock points first.
                    If x.SpielpunkteA = y.SpielpunkteA Then
                        Return y.StockpunkteA.CompareTo(x.StockpunkteA)
                    Else
                        Return y.SpielpunkteA.CompareTo(x.SpielpunkteA)
                    End If

                Case AW_SortierenNach.StockDifferenz
                    ' Larger stock difference first; an equal difference puts more game points first.
                    If x.StockDifferenz = y.StockDifferenz Then
                        Return y.SpielpunkteA.CompareTo(x.SpielpunkteA)
                    Else
                        Return y.StockDifferenz.CompareTo(x.StockDifferenz)
                    End If

                Case AW_SortierenNach.StartNr
                    Return x.StartNr.CompareTo(y.StartNr)

                Case AW_SortierenNach.Verein
                    If x.SpielpunkteA = y.SpielpunkteA Then

                        Return y.Verein.CompareTo(x.Verein)
                    Else
                        Return x.SpielpunkteA.CompareTo(y.SpielpunkteA)
                    End If
                Case Else
                    Return x.StockpunkteA.CompareTo(y.StockpunkteA)
            End Select

        Catch ex As Exception
            ' A comparison that throws reports x before y instead of stopping the sort.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Sorts in place by repeated passes over neighbouring pairs, swapping out-of-order pairs and
    ''' repeating until a pass makes no swap. For an empty or one-entry list the For loops run zero
    ''' times and the While ends after one pass.
    ''' </summary>
    Public Sub Bubble(ByVal SortierenNach As AW_SortierenNach)
        Dim i As Integer
        Dim blnTauscheFlag As Boolean  ' Flag zum Tauschen der Elemente
        Dim schablone As Auswertungs_Daten

        blnTauscheFlag = True
        Select Case SortierenNach

            ' Verein descending: a pair swaps when the upper name compares smaller, under the text
            ' comparison set by Option Compare.
            Case AW_SortierenNach.Verein

                While (blnTauscheFlag)
                    blnTauscheFlag = False
                    For i = 0 To Me.Count - 2 'für jedes Element
                        If Me.Item(i).Verein < Me.Item(i + 1).Verein Then
                            blnTauscheFlag = True 'es wurde getauscht
                            schablone = Me.Item(i)
                            Me.Item(i) = Me.Item(i + 1)
                            Me.Item(i + 1) = schablone
                        End If

                    Next i
                End While

            ' Stockquote descending: the larger quote moves toward the front.
            Case AW_SortierenNach.Stockquote
                While (blnTauscheFlag)
                    blnTauscheFlag = False
                    For i = 0 To Me.Count - 2 'für jedes Element
                        If Me.Item(i).Stockquote < Me.Item(i + 1).Stockquote Then
                            blnTauscheFlag = True 'es wurde getauscht
                            schablone = Me.Item(i + 1)
                            Me.Item(i + 1) = Me.Item(i)
                            Me.Item(i) = schablone
                        End If

                    Next i
                End While

            ' StartNr ascending, compared directly with >, whereas Bubble_Okt22 passes the values
            ' through Val first.
            Case AW_SortierenNach.StartNr
                While (blnTauscheFlag)
                    blnTauscheFlag = False
                    For i = 0 To Me.Count - 2 'für jedes Element
                        If Me.Item(i).StartNr > Me.Item(i + 1).StartNr Then
                            blnTauscheFlag = True 'es wurde getauscht
                            schablone = Me.Item(i)
                            Me.Item(i) = Me.Item(i + 1)
                            Me.Item(i + 1) = schablone
                        End If

                    Next i
                End While

            ' StockpunkteA descending; the guard skips lists with fewer than two entries.
            Case AW_SortierenNach.StockpunkteA
                If 1 < Me.Count Then
                    While (blnTauscheFlag)
                        blnTauscheFlag = False
                        For i = 0 To Me.Count - 2 'für jedes Element
                            If Me.Item(i + 1).StockpunkteA > Me.Item(i).StockpunkteA Then
                                blnTauscheFlag = True 'es wurde getauscht
                                schablone = Me.Item(i + 1)
                                Me.Item(i + 1) = Me.Item(i)
                                Me.Item(i) = schablone
                            End If
                        Next i
                    End While
                End If
            ' Default ranking: game points descending, and for equal game points the higher
            ' Stockquote first. Example: points 2, 4, 4 with quotes 1.0, 0.8, 1.2 end as 4 (1.2),
            ' 4 (0.8), 2 after three passes.
            Case Else
                If 1 < Me.Count Then
                    While (blnTauscheFlag)
                        blnTauscheFlag = False
                        For i = 0 To Me.Count - 2 ' für jedes Element (geht nur bis Vorletztem)
                            If Me(i + 1).SpielpunkteA > Me(i).SpielpunkteA Then '>Absteigend sortieren
                                blnTauscheFlag = True 'es wurde getauscht
                                schablone = Me(i + 1)
                                Me(i + 1) = Me(i)
                                Me(i) = schablone
                            End If
                            ' Tested after the first check in the same step, so a pair just
                            ' swapped is seen in its new order; entries that tie on points are
                            ' then ordered by Stockquote.
                            If Me(i + 1).SpielpunkteA = Me(i).SpielpunkteA Then
                                If Me(i).Stockquote < Me(i + 1).Stockquote Then
                                    blnTauscheFlag = True 'es wurde getauscht
                                    schablone = Me(i + 1)
                                    Me(i + 1) = Me(i)
                                    Me(i) = schablone
                                End If
                            End If
                        Next i
                    End While

                    ' Places follow the final list order; with a single entry this block is
                    ' skipped and its Platz keeps whatever it held before.
                    For i = 0 To Me.Count - 1
                        Me(i).Platz = (i + 1).ToString
                    Next
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Same swap-until-stable scheme as Bubble with other rules: Verein ascending, a StockDifferenz
    ''' key, StartNr through Val, and a default branch that breaks ties stage by stage down to the
    ''' direct game.
    ''' </summary>
    Public Sub Bubble_Okt22(ByVal SortierenNach As AW_SortierenNach)
        Dim i As Integer
        Dim blnTauscheFlag As Boolean  ' Flag zum Tauschen der Elemente
        Dim schablone As Auswertungs_Daten

        blnTauscheFlag = True
        Select Case SortierenNach

            Case AW_SortierenNach.Verein

                While (blnTauscheFlag)
                    blnTauscheFlag = False
                    For i = 0 To Me.Count - 2 'für jedes Element
                        ' Verein ascending here, the reverse of Bubble.
                        If Me.Item(i).Verein > Me.Item(i + 1).Verein Then
                            blnTauscheFlag = True 'es wurde getauscht
                            schablone = Me.Item(i)
                            Me.Item(i) = Me.Item(i + 1)
                            Me.Item(i + 1) = schablone
                        End If

                    Next i
                End While

            Case AW_SortierenNach.StockDifferenz
                While (blnTauscheFlag)
                    blnTauscheFlag = False
                    For i = 0 To Me.Count - 2 'für jedes Element
                        ' StockpunkteA minus StockpunkteB descending; the difference is computed
                        ' from the two values here, not read from StockDifferenz.
                        If Me.Item(i).StockpunkteA - Me.Item(i).StockpunkteB < Me.Item(i + 1).StockpunkteA - Me.Item(i + 1).StockpunkteB Then
                            blnTauscheFlag = True 'es wurde getauscht
                            schablone = Me.Item(i + 1)

                            Me.Item(i + 1) = Me.Item(i)
                            Me.Item(i) = schablone
                        End If

                    Next i
                End While

            Case AW_SortierenNach.StartNr
                While (blnTauscheFlag)
                    blnTauscheFlag = False
                    For i = 0 To Me.Count - 2 'für jedes Element
                        ' Val turns the start numbers into numbers, so 9 sorts before 10.
                        If Val(Me.Item(i).StartNr) > Val(Me.Item(i + 1).StartNr) Then
                            blnTauscheFlag = True 'es wurde getauscht
                            schablone = Me.Item(i)
                            Me.Item(i) = Me.Item(i + 1)
                            Me.Item(i + 1) = schablone
                        End If

                    Next i
                End While

            ' StockpunkteA descending, skipped for fewer than two entries.
            Case AW_SortierenNach.StockpunkteA
                If 1 < Me.Count Then
                    While (blnTauscheFlag)
                        blnTauscheFlag = False
                        For i = 0 To Me.Count - 2 'für jedes Element
                            If Me.Item(i + 1).StockpunkteA > Me.Item(i).StockpunkteA Then
                                blnTauscheFlag = True 'es wurde getauscht

                                schablone = Me.Item(i + 1)
                                Me.Item(i + 1) = Me.Item(i)
                                Me.Item(i) = schablone
                            End If
                        Next i
                    End While
                End If

            ' Default ranking in four stages, each building on the order the one before left: game
            ' points, stock difference, own stock points, direct game.
            Case Else
                If 1 < Me.Count Then
                    While (blnTauscheFlag)
                        blnTauscheFlag = False
                        For i = 0 To Me.Count - 2  ' geht bis vorletztem Element
                            ' First stage: only game points decide, so the later stages find teams
                            ' with equal game points next to each other.
                            If Me.Item(i + 1).SpielpunkteA > Me.Item(i).SpielpunkteA Then  '> wegen absteigender Reihenfolge
                                blnTauscheFlag = True 'es wurde getauscht
                                schablone = Me.Item(i + 1)
                                Me.Item(i + 1) = Me.Item(i)
                                Me.Item(i) = schablone
                            End If
                        Next i
                    End While
                    ' Second stage: only neighbours with equal game points are swapped, so the
                    ' first stage's order stays intact while the larger StockpunkteA minus
                    ' StockpunkteB moves up; at 6 points, a team at 40 minus 30 rises above one at
                    ' 35 minus 30.
                    blnTauscheFlag = True
                    Dim mystockdif, mystockdif2 As Integer
                    While (blnTauscheFlag)
                        blnTauscheFlag = False
                        For i = 0 To Me.Count - 2 ' geht bis vorletztem Element
                            mystockdif = Me(i).StockpunkteA - Me(i).StockpunkteB
                            mystockdif2 = Me(i + 1).StockpunkteA - Me(i + 1).StockpunkteB
                            If Me(i + 1).SpielpunkteA = Me(i).SpielpunkteA Then
                                If mystockdif < mystockdif2 Then
                                    blnTauscheFlag = True 'es wurde getauscht
                                    schablone = Me(i + 1)
                                    Me(i + 1) = Me(i)
                                    Me(i) = schablone
                                End If
                            End If
                        Next i

                    End While
                    ' Third stage: where game points and difference both tie, the higher
                    ' StockpunkteA goes first, so 50:40 comes before 30:20, both +10.
                    blnTauscheFlag = True
                    While (blnTauscheFlag)
                        blnTauscheFlag = False
                        For i = 0 To Me.Count - 2  ' geht bis vorletztem Element
                            mystockdif = Me(i).StockpunkteA - Me(i).StockpunkteB
                            mystockdif2 = Me(i + 1).StockpunkteA - Me(i + 1).StockpunkteB
                            If Me(i + 1).SpielpunkteA = Me(i).SpielpunkteA And mystockdif = mystockdif2 Then
                                If Me(i).StockpunkteA < Me(i + 1).StockpunkteA Then
                                    blnTauscheFlag = True 'es wurde getauscht
                                    schablone = Me(i + 1)
                                    Me(i + 1) = Me(i)
                                    Me(i) = schablone
                                End If
                            End If
                        Next i

                    End While
                    ' Ausgleich direkter Vergleich bei allem sonstigen gleichem
                    blnTauscheFlag = True
                    ' Fourth stage is one pass only, not repeated until stable: for each neighbour
                    ' pair still tied on all three values, their game in Globales.locBW_Gesamt
                    ' decides, and a pair that never met keeps its order.
                    Dim myBW As BW_Daten
                    For i = 0 To Me.Count - 2  ' geht bis vorletztem Element
                        If Me(i + 1).SpielpunkteA = Me(i).SpielpunkteA Then
                            mystockdif = Me(i).StockpunkteA - Me(i).StockpunkteB
                            mystockdif2 = Me(i + 1).StockpunkteA - Me(i + 1).StockpunkteB
                            If mystockdif = mystockdif2 Then
                                If Me(i).StockpunkteA = Me(i + 1).StockpunkteA Then
                                    Dim myA As String = Me(i + 1).StartNr
                                    Dim myB As String = Me(i).StartNr
                                    ' Find runs before Get with the same match test, so Get finds
                                    ' a game here and does not return Nothing.
                                    If FindDirekterVergleich(CInt(myA), CInt(myB)) Then
                                        myBW = GetDirekterVergleich(CInt(myA), CInt(myB))
                                        ' FrmAuswertung is used through its default instance; the
                                        ' label shows both start numbers and the game's score, and
                                        ' the branches below may replace the text.
                                        FrmAuswertung.TSSL2.Visible = True
                                        FrmAuswertung.TSSL2.Text = " Vergleich von StNr." & myA & " gegen " & myB & " -> " & Str(myBW.SpielPunkteLinks) & _
                                                                   " : " & Str(myBW.SpielPunkteRechts)
                                        ' If the left side won and the left start number is the
                                        ' upper entry Me(i), the order stands; otherwise the
                                        ' winner is Me(i + 1) and the two swap. Example: Me(i) has
                                        ' start 7, Me(i + 1) start 3, and the game 3 against 7
                                        ' ended 2:0, so 3 moves up.
                                        If myBW.SpielPunkteLinks > myBW.SpielPunkteRechts Then   ' Spiel A vorne
                                            blnTauscheFlag = True 'es wurde getauscht
                                            If myBW.StartNrLinks.ToString = Me(i).StartNr Then ' StartNr A bleibt auf
                                                FrmAuswertung.TSSL2.Text = "StartNr " & Me(i).StartNr.ToString & " bleibt auf höherer Position"
                                            Else
                                                schablone = Me(i + 1)
                                                Me(i + 1) = Me(i)
                                                Me(i) = schablone
                                            End If
                                        Else ' unentschieden oder B vorne
                                            ' On a draw or a win for the right side, the team that
                                            ' played on the right ends on top: if Me(i + 1) played
                                            ' left, Me(i) stays; if Me(i) played left, the two
                                            ' swap.
                                            blnTauscheFlag = True 'es wurde getauscht
                                            If myBW.StartNrLinks.ToString = Me(i + 1).StartNr Then
                                                FrmAuswertung.TSSL2.Text = "StartNr " & Me(i).StartNr.ToString & " bleibt auf höherer Position"
                                            Else

                                                schablone = Me(i + 1)
                                                FrmAuswertung.TSSL2.Text = "StartNr " & Me(i + 1).StartNr.ToString & " besser im Vergleich steigt auf"
                                                Me(i + 1) = Me(i)
                                                Me(i) = schablone
                                            End If
                                        End If

                                    End If

                                End If
                            End If
                        End If

                    Next i

                    ' Places are given 1 to n from the final order, so two teams that tie on every
                    ' stage still receive different places.
                    For i = 0 To Me.Count - 1
                        Me(i).Platz = (i + 1).ToString
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns True if any game in Globales.locBW_Gesamt paired the two start numbers, in either
    ''' left-right order. If the loop throws, for instance because that list is Nothing, a message
    ''' is shown and False is returned.
    ''' </summary>
    Public Function FindDirekterVergleich(ByVal StartNrA As Integer, ByVal StartNrB As Integer) As Boolean
        Dim Result As Boolean = False
        Try

            For Each myBW As BW_Daten In Stockturnier.Globales.locBW_Gesamt
                If (myBW.StartNrLinks = StartNrA And myBW.StartNrRechts = StartNrB) Or (myBW.StartNrLinks = StartNrB And myBW.StartNrRechts = StartNrA) Then
                    Result = True
                    Exit For
                End If
            Next
            Return Result
        Catch ex As Exception
            MsgBox("keine Paarung gefunden", MsgBoxStyle.OkOnly, "Fehler")
            Return Result
        End Try
    End Function

    ''' <summary>
    ''' Returns the first matching game in list order, in either orientation; if the two teams met
    ''' more than once only that first game counts, and Nothing comes back when they never met.
    ''' </summary>
    Public Function GetDirekterVergleich(ByVal StartNrA As Integer, ByVal StartNrB As Integer) As BW_Daten
        Dim ResultBW As BW_Daten = Nothing
        Try
            For Each myBW As BW_Daten In Stockturnier.Globales.locBW_Gesamt
                If (myBW.StartNrLinks = StartNrA And myBW.StartNrRechts = StartNrB) Or (myBW.StartNrLinks = StartNrB And myBW.StartNrRechts = StartNrA) Then
                    ResultBW = myBW
                    Exit For
                End If
            Next
            Return ResultBW
        Catch ex As Exception
            MsgBox("keine Paarung gefunden", MsgBoxStyle.OkOnly, "Fehler")
            Return ResultBW
        End Try
    End Function
End Class
'____________________________________________________________________________________
