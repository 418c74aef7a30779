' The dialog copies a StarterDaten into its text boxes and start-number box, lets the user edit
' them, and copies them back only when a button has set DialogResult to OK. Bearbeiten and
' NeuerStarter each set up the form, fill the start-number list with 1 to AnzahlMannschaften, show
' it modally and then call DatenAusMaske. Both wrap the form in Using, so the form is disposed
' when either call returns. UserError is set by CheckVerein, keeps the OK buttons from closing the
' dialog, and makes DatenAusMaske copy nothing.
Option Explicit On
Option Strict On
Public Class frmStarterbearbeiten
    Private myStarter As StarterDaten                          'der editierte Starter
    Private UserError As Boolean = False
    ''' <summary>
    '''    ist zum Bearbeiten eines gegebenen Starter da
    ''' </summary>
    ''' <param name="starter_old">
    ''' zu Bearbeitender Starter 
    ''' </param>
    Public Function Bearbeiten(ByVal starter_old As StarterDaten) As StarterDaten   'Zurückgegeben wird der bearbeitete Starter
        Using Me
            myStarter = starter_old
            Me.Text = "Starter bearbeiten"
            ' A white club field counts as already checked, so BtnNeuerStarter_Click skips
            ' CheckVerein for it.
            txtVerein.BackColor = Color.White
            btnNeuerStarter.Visible = False
            btn_OK.Visible = True
            'Startnummerndropdown auf das Non-Reserve-Max = AnzahlMannschaften eingrenzen
            cmbStartnr.Items.Clear()
            ' Str gives a leading space for positive numbers: with 8 teams the items are " 1" to "
            ' 8".
            For i = 0 To AnzahlMannschaften - 1            'Menge der Startnummern auf Mannschaftsmenge anpassen
                cmbStartnr.Items.Add(Str(i + 1))
            Next
            DatenInMaske(starter_old)
            Me.ShowDialog()
            If Me.DialogResult = DialogResult.OK Then
                ' On Cancel this copy is skipped and myStarter is returned as it was passed in.
                DatenAusMaske(myStarter)
            End If
            Return myStarter
        End Using
    End Function
    ''' <summary>
    ''' ist zum Anlegen eines neuen Starters (Maske ist leer)
    ''' </summary>
    Public Function NeuerStarter() As StarterDaten
        Dim new_starter As New StarterDaten
        Using Me
            Me.Text = "neuen Starter mit gültiger Startnummer und Vereinsnamen anlegen"
            btnNeuerStarter.Visible = True
            btn_OK.Visible = False
            'Startnummerndropdown auf die Mannschaftsmenge eingrenzen
            cmbStartnr.Items.Clear()
            For i = 0 To AnzahlMannschaften - 1
                cmbStartnr.Items.Add(Str(i + 1))
            Next
            ' Clearing the text raises TextChanged, where Val("") is 0, so the box ends up showing
            ' "0".
            cmbStartnr.Text = Nothing
            Me.ShowDialog()
            If Me.DialogResult = DialogResult.Cancel Then
                ' StartNr 100 marks a cancelled entry; the other fields keep their values from New
                ' StarterDaten.
                new_starter.StartNr = 100
                Return new_starter            'Bei false ist die StartNr > AnzahlMannschaften
            End If
            DatenAusMaske(new_starter)
            Return new_starter
        End Using
    End Function
    ''' <summary>
    ''' übertrgt in die Maske
    ''' </summary>
    ''' <param name="starter"></param>
    Private Sub DatenInMaske(ByVal starter As StarterDaten)
        txtVerein.Text = starter.Verein
        txtKreis.Text = starter.Kreis
        txtSch1.Text = starter.Schuetze1
        txtSch2.Text = starter.Schuetze2
        txtSch3.Text = starter.Schuetze3
        txtSch4.Text = starter.Schuetze4
        ' The number goes into the text, where TextChanged checks it, so a number outside the list
        ' is shown and refused rather than thrown on.
        cmbStartnr.Text = starter.StartNr.ToString
        cmbStartnr.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Übergabe des Maskeninhalts an die Datenklasse
    ''' </summary>
    ''' <param name="starter"></param>
    Private Sub DatenAusMaske(ByVal starter As StarterDaten)
        If Not UserError Then
            ' In VB, an empty string compares equal to Nothing, so empty text stores start number
            ' 0.
            If cmbStartnr.Text = Nothing Then
                starter.StartNr = 0
            Else
                ' The TextChanged handler has already reduced the text to an integer string, so
                ' CInt gets digits.
                starter.StartNr = CInt(Me.cmbStartnr.Text)
            End If
            starter.Verein = txtVerein.Text
            starter.Kreis = txtKreis.Text
            starter.Schuetze1 = txtSch1.Text
            starter.Schuetze2 = txtSch2.Text
            starter.Schuetze3 = txtSch3.Text
            starter.Schuetze4 = txtSch4.Text
        Else
            Beep()
        End If
    End Sub
    ''' <summary>
    '''   OK-Button: Eingaben sind ok
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' Only the club name is checked here; the start number is checked when its text changes.
        CheckVerein()                               'Prüfe alles Felder sind befüllt
        If UserError Then
            Beep()
        Else
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    '''  Cancel: Start wurde nicht verändert (aber Maske gefüllt)  zurückgeben
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Cancel.Click
        ' The Esc key also lands here because the form's CancelButton is btn_Cancel.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    '''  Neuer Starter soll angelegt werden
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnNeuerStarter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNeuerStarter.Click
        ' The club field starts out non-white in the new-starter mode, so the first click checks
        ' it. Once a check passes it turns white.
        If txtVerein.BackColor <> Color.White Then    'wenn das erneut abgefragt wird
            CheckVerein()
        End If
        If Not UserError = True Then
            FrmStarter.TsmStarterlisteSpeichern.Enabled = True
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    '''   prüft auf einen verein
    ''' </summary>
    Private Sub CheckVerein()
        ' An empty name fails this check; a name of only spaces passes.
        If txtVerein.Text = Nothing Then
            MessageBox.Show("Zu neuem Starter muss auch ein Vereinsname angegeben werden", "Starter: " & cmbStartnr.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Beep()
            UserError = True
        Else
            UserError = False
            txtVerein.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    '''  muss zwischen 1 und AnzahlMannschaften sein.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CmbStartnr_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbStartnr.TextChanged
        ' Val reads the leading number, so " 12" gives 12, "3a" gives 3 and "abc" gives 0; a number
        ' past the Integer range is rounded as a Double. Setting Text raises TextChanged once more,
        ' and that second pass finds the text unchanged.
        Dim i As Double = Math.Round(Val(Me.cmbStartnr.Text))
        Me.cmbStartnr.Text = i.ToString()
        ' The OK buttons take only 1 to the team count. Values above it are reported: with 8 teams,
        ' "9" shows the message, while "0", also what an empty box gives, only keeps them off.
        btn_OK.Enabled = i >= 1 And i < AnzahlMannschaften + 1
        btnNeuerStarter.Enabled = btn_OK.Enabled
        If i < AnzahlMannschaften + 1 Then
            cmbStartnr.BackColor = Color.White
            cmbStartnr.ForeColor = Color.Black
            Return
        Else
            MessageBox.Show("Startnummer darf zwischen 1 und der max. Anzahl der Mannschaften gewählt werden", "Eingabefehler durch: " & cmbStartnr.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Beep()
        End If
    End Sub

End Class
