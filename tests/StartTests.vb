' The build carries the program's resources: the column headers of My.Resources and each
' form's own .resources, so FrmMain opens with its menu.
<TestFixture>
Public Class StartTests

    <Test>
    Public Sub FrmMainOeffnetMitMenue()
        Dim Haupt As New FrmMain()
        Dim Menue As New List(Of String)
        For Each Eintrag As System.Windows.Forms.ToolStripItem In Haupt.Hauptmenue.Items
            Menue.Add(Eintrag.Text)
        Next
        Assert.That(Menue, Has.Some.Contains("Turnier"))
        Assert.That(Menue, Has.Some.Contains("Ende"))
        Assert.That(Stockturnier.My.Resources.Spalte_Verein, [Is].EqualTo("Verein"))
        Haupt.Dispose()
    End Sub
End Class
