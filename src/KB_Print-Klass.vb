' Holds the values that printing reads for four kinds of list: header lines, logos, text fields
' for names and remarks, and page or range counters. Each field with an initializer copies its
' value from Globales when the object is created, so a later change in Globales reaches only
' objects created after it. The counters are plain public fields with no logic, so whatever code
' prints with these objects owns their values from one page to the next.
Imports System.Drawing.Printing
Imports System.Windows.Forms.ListView

Public Class ClassBahnPrint

    Public Ueberschrift1 As String = Globales.Ueberschrift1
    Public Ueberschrift2 As String = Globales.Ueberschrift2
    Public Ueberschrift3 As String = Globales.Ueberschrift3
    Public Ueberschrift4 As String = Globales.Ueberschrift4

    ''' <summary>
    ''' Plain counters; nothing in these classes resets them, so a caller reusing an object for
    ''' another print run must reset them itself.
    ''' </summary>
    Public PrintSeitenzahl, PrintSeitenNr As Integer ' Seitenzahlen fürs Spiel und die Seitennummer

    Public PrintvonSpiel, PrintvonBahn As Integer

End Class
'_________________________________________________________________________
Public Class ClassKehrPrint

    Public Ueberschrift1 As String = Globales.Ueberschrift1
    Public Ueberschrift2 As String = Globales.Ueberschrift2
    Public Ueberschrift3 As String = Globales.Ueberschrift3
    Public Ueberschrift4 As String = Globales.Ueberschrift4

    ''' <summary>
    ''' Read from Globales.ImageLogo once, at construction; the field refers to the same Image
    ''' object, not a copy, so disposing it elsewhere affects this field too.
    ''' </summary>
    Public Logo As Drawing.Image = Globales.ImageLogo

    Public PrintDINA4_Seiten, PrintAnzahlSpiele, PrintKKProSeite As Integer

    Public PrintFromStartNr, PrintPageNr As Integer

End Class
'_________________________________________________________________________
Public Class ClassErgPrintSeite

    Public Veranstalter As String = Globales.Veranstalter
    Public Ueberschrift1 As String = Globales.Ueberschrift1
    Public Ueberschrift2 As String = Globales.Ueberschrift2
    Public Ueberschrift3 As String = Globales.Ueberschrift3
    Public Ueberschrift4 As String = Globales.Ueberschrift4

    Public Kommentar1, Kommentar2, Kommentar3, Programmversion As String

    Public erstellt, Wettbewerbsleiter, Schiedsrichter, Rechenbuero, BemerkungLokal As String

    ''' <summary>
    ''' Unlike the logos in the other classes, these two get no initializer or constructor value and
    ''' stay Nothing until a caller sets them.
    ''' </summary>
    Public Logo, LogoR As Drawing.Image


    Public ListeH1, ListeH2, Liste As String

    ''' <summary>
    ''' Fills Programmversion at construction; the field initializers above have already run before
    ''' this body starts.
    ''' </summary>
    Public Sub New()

        Programmversion = Globales.Programmversion

    End Sub

    ''' <summary>
    ''' Pads Text on the left with CInt((44 - length) / 2) + 1 spaces to center it in a 44-character
    ''' line; a 10-character text gets 18 spaces. From 46 characters on, the loop runs zero times
    ''' and Text comes back unchanged. Text is ByRef, so the caller's variable is padded as well.
    ''' </summary>
    Public Function center(ByRef Text As String) As String

        For i As Integer = 0 To CInt((44 - Text.Length) / 2)
            Text = " " + Text
        Next

        Return Text
    End Function


End Class
'_________________________________________________________________________
Public Class ClassQPrint

    Public Veranstalter As String = Globales.Veranstalter
    Public Ueberschrift1 As String = Globales.Ueberschrift1
    Public Ueberschrift2 As String = Globales.Ueberschrift2
    Public Ueberschrift3 As String = Globales.Ueberschrift3
    Public Ueberschrift4 As String = Globales.Ueberschrift4

    Public KomentarRechts1, KomentarRechts2, KomentarRechts3 As String

    Public Wettbewerbsleiter, Schiedsrichter, Rechenbuero, BemerkungLokal As String

    Public Logo As Drawing.Image = Globales.ImageLogo

    Public ListeH1, ListeH2, Liste As String

    Public Print_von_StartNr, Print_bis_StartNr As Integer

    Public Print_Seite As Integer

    Public PrintSeitenzahl, PrintSeitenNr As Integer ' Seitenzahlen fürs Spiel und die Seitennummer

    Public VorschauNurEinmal As Boolean
End Class
'_________________________________________________________________________
