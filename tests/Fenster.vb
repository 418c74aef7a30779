' Runs a step of the program that may open modal windows (message boxes, dialogs) and closes each
' one it opens, but Bleibt, about a second after it shows; gives their titles.
Module Fenster
    Function Geschlossen(Schritt As Action, Optional Bleibt As Form = Nothing) As List(Of String)
        Dim Vorher = Application.OpenForms.Cast(Of Form).ToList(), Titel As New List(Of String)
        Dim Uhr As New Timer With {.Interval = 1000}
        AddHandler Uhr.Tick, Sub()
                                 For Each Neu As Form In Application.OpenForms.Cast(Of Form).Except(Vorher).Where(Function(F) F IsNot Bleibt AndAlso F.Visible).ToArray()
                                     Titel.Add(Neu.Text) : Neu.Close()
                                 Next
                             End Sub
        Uhr.Start()
        Schritt()
        Uhr.Stop()
        Return Titel
    End Function
End Module
