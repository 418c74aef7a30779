' Copies a start list's header texts from the shared Globales settings when it is constructed, and
' centres text on a 44-character line by adding leading spaces.
Public Class ClassStartL
    Public Veranstalter, Ueberschrift1, Ueberschrift2, Ueberschrift3, Ueberschrift4 As String
    Public Version As String
    Public Wettbewerbsleiter, Schiedsrichter, Rechenbuero As String
    Public Logo, LogoR As Image
    Public ListeH1, ListeH2, Liste As String

    Sub New()
        Veranstalter = Globales.Veranstalter
        Ueberschrift1 = Globales.Ueberschrift1
        Ueberschrift2 = Globales.Ueberschrift2
        Ueberschrift3 = Globales.Ueberschrift3
        Ueberschrift4 = Globales.Ueberschrift4

        Version = Globales.Programmversion

        Wettbewerbsleiter = Globales.WBL
        Schiedsrichter = Globales.Schieri
        Rechenbuero = Globales.Rechenbuero

        ListeH1 = "Startliste"
        ListeH2 = ""

    End Sub
    ''' <summary>
    ''' The parameter is ByRef, so the caller's own variable also receives the padded text.
    ''' </summary>
    Function center(ByRef Text As String) As String
        ' Adds CInt((44 - length) / 2) + 1 spaces, e.g. 18 for a 10-character text; texts of 46 or
        ' more characters get none.
        For i As Integer = 0 To CInt((44 - Text.Length) / 2) Step 1
            Text = " " + Text
        Next
        Return Text
    End Function

End Class
