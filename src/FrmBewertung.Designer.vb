<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBewertung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBewertung))
        Me.ssStatuszeile = New System.Windows.Forms.StatusStrip()
        Me.tsslAusgewählteBewertung = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TssL_aktuell = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsslSumme = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TtsslDataChanged = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LvwBewertungen = New System.Windows.Forms.ListView()
        Me.mnuBW = New System.Windows.Forms.MenuStrip()
        Me.mnuBWladen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBWL = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSpeichern = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBearbeiten = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLöschen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNeue = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEnde = New System.Windows.Forms.ToolStripMenuItem()
        Me.ssStatuszeile.SuspendLayout()
        Me.mnuBW.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssStatuszeile
        '
        Me.ssStatuszeile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslAusgewählteBewertung, Me.TssL_aktuell, Me.TsslSumme, Me.TtsslDataChanged})
        Me.ssStatuszeile.Location = New System.Drawing.Point(10, 239)
        Me.ssStatuszeile.Name = "ssStatuszeile"
        Me.ssStatuszeile.Size = New System.Drawing.Size(600, 22)
        Me.ssStatuszeile.TabIndex = 5
        Me.ssStatuszeile.Text = "StatusStrip1"
        '
        'tsslAusgewählteBewertung
        '
        Me.tsslAusgewählteBewertung.Name = "tsslAusgewählteBewertung"
        Me.tsslAusgewählteBewertung.Size = New System.Drawing.Size(67, 17)
        Me.tsslAusgewählteBewertung.Text = "Bewertung:"
        '
        'TssL_aktuell
        '
        Me.TssL_aktuell.Name = "TssL_aktuell"
        Me.TssL_aktuell.Size = New System.Drawing.Size(156, 17)
        Me.TssL_aktuell.Text = """Keine Bewertung selektiert"""
        '
        'TsslSumme
        '
        Me.TsslSumme.Name = "TsslSumme"
        Me.TsslSumme.Size = New System.Drawing.Size(92, 17)
        Me.TsslSumme.Text = "Spalten-Summe"
        '
        'TtsslDataChanged
        '
        Me.TtsslDataChanged.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.TtsslDataChanged.Name = "TtsslDataChanged"
        Me.TtsslDataChanged.Size = New System.Drawing.Size(222, 17)
        Me.TtsslDataChanged.Text = "Geänderte Daten noch in Dateispeichern!"
        Me.TtsslDataChanged.Visible = False
        '
        'LvwBewertungen
        '
        Me.LvwBewertungen.Activation = System.Windows.Forms.ItemActivation.TwoClick
        Me.LvwBewertungen.BackColor = System.Drawing.SystemColors.Control
        Me.LvwBewertungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LvwBewertungen.FullRowSelect = True
        Me.LvwBewertungen.HideSelection = False
        Me.LvwBewertungen.Location = New System.Drawing.Point(10, 34)
        Me.LvwBewertungen.MultiSelect = False
        Me.LvwBewertungen.Name = "LvwBewertungen"
        Me.LvwBewertungen.Size = New System.Drawing.Size(600, 205)
        Me.LvwBewertungen.TabIndex = 7
        Me.LvwBewertungen.UseCompatibleStateImageBehavior = False
        Me.LvwBewertungen.View = System.Windows.Forms.View.Details
        '
        'mnuBW
        '
        Me.mnuBW.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.mnuBW.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBWladen})
        Me.mnuBW.Location = New System.Drawing.Point(10, 10)
        Me.mnuBW.Name = "mnuBW"
        Me.mnuBW.Size = New System.Drawing.Size(600, 24)
        Me.mnuBW.TabIndex = 8
        '
        'mnuBWladen
        '
        Me.mnuBWladen.Checked = True
        Me.mnuBWladen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuBWladen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmBWL, Me.tsmSpeichern, Me.tsmBearbeiten, Me.tsmLöschen, Me.tsmNeue, Me.tsmEnde})
        Me.mnuBWladen.ForeColor = System.Drawing.Color.Blue
        Me.mnuBWladen.Name = "mnuBWladen"
        Me.mnuBWladen.Size = New System.Drawing.Size(112, 20)
        Me.mnuBWladen.Text = "Bewertung-Menü"
        '
        'tsmBWL
        '
        Me.tsmBWL.Image = My.Resources.Resources.open
        Me.tsmBWL.Name = "tsmBWL"
        Me.tsmBWL.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tsmBWL.Size = New System.Drawing.Size(180, 22)
        Me.tsmBWL.Text = "&Laden"
        '
        'tsmSpeichern
        '
        Me.tsmSpeichern.Image = My.Resources.Resources.SaveFile48
        Me.tsmSpeichern.Name = "tsmSpeichern"
        Me.tsmSpeichern.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSpeichern.Size = New System.Drawing.Size(180, 22)
        Me.tsmSpeichern.Text = "&Speichern"
        '
        'tsmBearbeiten
        '
        Me.tsmBearbeiten.Image = My.Resources.Resources.Edit48
        Me.tsmBearbeiten.Name = "tsmBearbeiten"
        Me.tsmBearbeiten.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmBearbeiten.Size = New System.Drawing.Size(180, 22)
        Me.tsmBearbeiten.Text = "&Bearbeiten"
        '
        'tsmLöschen
        '
        Me.tsmLöschen.Image = My.Resources.Resources.Radierer48
        Me.tsmLöschen.Name = "tsmLöschen"
        Me.tsmLöschen.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.tsmLöschen.Size = New System.Drawing.Size(180, 22)
        Me.tsmLöschen.Text = "&Löschen"
        '
        'tsmNeue
        '
        Me.tsmNeue.Image = My.Resources.Resources.GruenKreuz48
        Me.tsmNeue.Name = "tsmNeue"
        Me.tsmNeue.ShortcutKeys = System.Windows.Forms.Keys.Insert
        Me.tsmNeue.Size = New System.Drawing.Size(180, 22)
        Me.tsmNeue.Text = "&Neue"
        '
        'tsmEnde
        '
        Me.tsmEnde.Image = My.Resources.Resources.Ausgang48
        Me.tsmEnde.Name = "tsmEnde"
        Me.tsmEnde.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmEnde.Size = New System.Drawing.Size(180, 22)
        Me.tsmEnde.Text = "&Ende"
        '
        'FrmBewertung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(610, 261)
        Me.Controls.Add(Me.LvwBewertungen)
        Me.Controls.Add(Me.ssStatuszeile)
        Me.Controls.Add(Me.mnuBW)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 43)
        Me.Name = "FrmBewertung"
        Me.Padding = New System.Windows.Forms.Padding(10, 10, 0, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Bewertungen"
        Me.ssStatuszeile.ResumeLayout(False)
        Me.ssStatuszeile.PerformLayout()
        Me.mnuBW.ResumeLayout(False)
        Me.mnuBW.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ssStatuszeile As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslAusgewählteBewertung As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LvwBewertungen As New System.Windows.Forms.ListView
    Friend WithEvents TssL_aktuell As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuBW As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuBWladen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBWL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSpeichern As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBearbeiten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLöschen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNeue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEnde As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TtsslDataChanged As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsslSumme As System.Windows.Forms.ToolStripStatusLabel
End Class
