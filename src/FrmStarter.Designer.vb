<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmStarter
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStarter))
        Me.StarterMenue = New System.Windows.Forms.MenuStrip()
        Me.MnuStarterDatei = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmStarterlisteLaden = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmStarterlisteSpeichern = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmBearbeiten = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmLöschen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmNeuerStarter = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmStarterBeenden = New System.Windows.Forms.ToolStripMenuItem()
        Me.SsStatuszeile = New System.Windows.Forms.StatusStrip()
        Me.TsslAusgewählterStarter = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_Daten = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TtsslDataChanged = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LvwStarter = New System.Windows.Forms.ListView()
        Me.TsmNeuerStarterErfassen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmStarterBearbeiten = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmStarterlöschen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmStarterSuchen = New System.Windows.Forms.ToolStripMenuItem()
        Me.StarterMenue.SuspendLayout()
        Me.SsStatuszeile.SuspendLayout()
        Me.SuspendLayout()
        '
        'StarterMenue
        '
        Me.StarterMenue.BackColor = System.Drawing.Color.Khaki
        Me.StarterMenue.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStarterDatei})
        Me.StarterMenue.Location = New System.Drawing.Point(0, 0)
        Me.StarterMenue.Name = "StarterMenue"
        Me.StarterMenue.Size = New System.Drawing.Size(701, 24)
        Me.StarterMenue.Stretch = False
        Me.StarterMenue.TabIndex = 3
        '
        'MnuStarterDatei
        '
        Me.MnuStarterDatei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmStarterlisteLaden, Me.TsmStarterlisteSpeichern, Me.TsmBearbeiten, Me.TsmLöschen, Me.TsmNeuerStarter, Me.TsmStarterBeenden})
        Me.MnuStarterDatei.ForeColor = System.Drawing.Color.Red
        Me.MnuStarterDatei.Name = "MnuStarterDatei"
        Me.MnuStarterDatei.Size = New System.Drawing.Size(89, 20)
        Me.MnuStarterDatei.Text = "Starter-Menü"
        '
        'TsmStarterlisteLaden
        '
        Me.TsmStarterlisteLaden.Image = My.Resources.Resources.open
        Me.TsmStarterlisteLaden.Name = "TsmStarterlisteLaden"
        Me.TsmStarterlisteLaden.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.TsmStarterlisteLaden.Size = New System.Drawing.Size(234, 22)
        Me.TsmStarterlisteLaden.Text = "Starterliste &importieren"
        '
        'TsmStarterlisteSpeichern
        '
        Me.TsmStarterlisteSpeichern.Enabled = False
        Me.TsmStarterlisteSpeichern.Image = My.Resources.Resources.SaveFile48
        Me.TsmStarterlisteSpeichern.Name = "TsmStarterlisteSpeichern"
        Me.TsmStarterlisteSpeichern.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.TsmStarterlisteSpeichern.Size = New System.Drawing.Size(234, 22)
        Me.TsmStarterlisteSpeichern.Text = "Starterliste &speichern..."
        '
        'TsmBearbeiten
        '
        Me.TsmBearbeiten.Enabled = False
        Me.TsmBearbeiten.Image = My.Resources.Resources.Edit48
        Me.TsmBearbeiten.Name = "TsmBearbeiten"
        Me.TsmBearbeiten.Size = New System.Drawing.Size(234, 22)
        Me.TsmBearbeiten.Text = "&Bearbeiten"
        '
        'TsmLöschen
        '
        Me.TsmLöschen.Enabled = False
        Me.TsmLöschen.Image = My.Resources.Resources.Radierer48
        Me.TsmLöschen.Name = "TsmLöschen"
        Me.TsmLöschen.Size = New System.Drawing.Size(234, 22)
        Me.TsmLöschen.Text = "&Löschen slektierter Starter"
        '
        'TsmNeuerStarter
        '
        Me.TsmNeuerStarter.Image = My.Resources.Resources.GruenKreuz48
        Me.TsmNeuerStarter.Name = "TsmNeuerStarter"
        Me.TsmNeuerStarter.Size = New System.Drawing.Size(234, 22)
        Me.TsmNeuerStarter.Text = "&NeuerStarter"
        '
        'TsmStarterBeenden
        '
        Me.TsmStarterBeenden.Image = My.Resources.Resources.Ausgang48
        Me.TsmStarterBeenden.Name = "TsmStarterBeenden"
        Me.TsmStarterBeenden.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.TsmStarterBeenden.Size = New System.Drawing.Size(234, 22)
        Me.TsmStarterBeenden.Text = "&Ende Starter"
        '
        'SsStatuszeile
        '
        Me.SsStatuszeile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsslAusgewählterStarter, Me.TSSL_Daten, Me.TtsslDataChanged})
        Me.SsStatuszeile.Location = New System.Drawing.Point(0, 285)
        Me.SsStatuszeile.Name = "SsStatuszeile"
        Me.SsStatuszeile.Size = New System.Drawing.Size(701, 22)
        Me.SsStatuszeile.TabIndex = 4
        Me.SsStatuszeile.Text = "StatusStrip1"
        '
        'TsslAusgewählterStarter
        '
        Me.TsslAusgewählterStarter.Name = "TsslAusgewählterStarter"
        Me.TsslAusgewählterStarter.Size = New System.Drawing.Size(44, 17)
        Me.TsslAusgewählterStarter.Text = "Starter:"
        '
        'TSSL_Daten
        '
        Me.TSSL_Daten.Name = "TSSL_Daten"
        Me.TSSL_Daten.Size = New System.Drawing.Size(10, 17)
        Me.TSSL_Daten.Text = " "
        '
        'TtsslDataChanged
        '
        Me.TtsslDataChanged.Name = "TtsslDataChanged"
        Me.TtsslDataChanged.Size = New System.Drawing.Size(198, 17)
        Me.TtsslDataChanged.Text = "Geänderte  Daten in Datei speichern!"
        Me.TtsslDataChanged.Visible = False
        '
        'LvwStarter
        '
        Me.LvwStarter.Activation = System.Windows.Forms.ItemActivation.TwoClick
        Me.LvwStarter.Dock = System.Windows.Forms.DockStyle.Left
        Me.LvwStarter.FullRowSelect = True
        Me.LvwStarter.GridLines = True
        Me.LvwStarter.HideSelection = False
        Me.LvwStarter.Location = New System.Drawing.Point(0, 24)
        Me.LvwStarter.MultiSelect = False
        Me.LvwStarter.Name = "LvwStarter"
        Me.LvwStarter.Size = New System.Drawing.Size(681, 261)
        Me.LvwStarter.TabIndex = 6
        Me.LvwStarter.UseCompatibleStateImageBehavior = False
        Me.LvwStarter.View = System.Windows.Forms.View.Details
        '
        'TsmNeuerStarterErfassen
        '
        Me.TsmNeuerStarterErfassen.Name = "TsmNeuerStarterErfassen"
        Me.TsmNeuerStarterErfassen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.TsmNeuerStarterErfassen.Size = New System.Drawing.Size(218, 22)
        Me.TsmNeuerStarterErfassen.Text = "&Neuer Starter"
        '
        'TsmStarterBearbeiten
        '
        Me.TsmStarterBearbeiten.Name = "TsmStarterBearbeiten"
        Me.TsmStarterBearbeiten.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.TsmStarterBearbeiten.Size = New System.Drawing.Size(218, 22)
        Me.TsmStarterBearbeiten.Text = "Starter &bearbeiten..."
        '
        'TsmStarterlöschen
        '
        Me.TsmStarterlöschen.Name = "TsmStarterlöschen"
        Me.TsmStarterlöschen.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.TsmStarterlöschen.Size = New System.Drawing.Size(218, 22)
        Me.TsmStarterlöschen.Text = "Starter &löschen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(215, 6)
        '
        'TsmStarterSuchen
        '
        Me.TsmStarterSuchen.Name = "TsmStarterSuchen"
        Me.TsmStarterSuchen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.TsmStarterSuchen.Size = New System.Drawing.Size(218, 22)
        Me.TsmStarterSuchen.Text = "&Suchen..."
        '
        'FrmStarter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(701, 307)
        Me.Controls.Add(Me.LvwStarter)
        Me.Controls.Add(Me.SsStatuszeile)
        Me.Controls.Add(Me.StarterMenue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(200, 1)
        Me.MainMenuStrip = Me.StarterMenue
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(20, 43)
        Me.Name = "FrmStarter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Stockschützen-Turnier-Starterdaten"
        Me.StarterMenue.ResumeLayout(False)
        Me.StarterMenue.PerformLayout()
        Me.SsStatuszeile.ResumeLayout(False)
        Me.SsStatuszeile.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StarterMenue As MenuStrip
    Friend WithEvents SsStatuszeile As StatusStrip
    Friend WithEvents TsslAusgewählterStarter As ToolStripStatusLabel
    Friend WithEvents LvwStarter As ListView
    Friend WithEvents TSSL_Daten As ToolStripStatusLabel
    Friend WithEvents MnuStarterDatei As ToolStripMenuItem
    Friend WithEvents TsmStarterlisteLaden As ToolStripMenuItem
    Friend WithEvents TsmStarterlisteSpeichern As ToolStripMenuItem
    Friend WithEvents TsmBearbeiten As ToolStripMenuItem
    Friend WithEvents TsmLöschen As ToolStripMenuItem
    Friend WithEvents TsmNeuerStarter As ToolStripMenuItem
    Friend WithEvents TsmStarterBeenden As ToolStripMenuItem
    Friend WithEvents TsmNeuerStarterErfassen As ToolStripMenuItem
    Friend WithEvents TsmStarterBearbeiten As ToolStripMenuItem
    Friend WithEvents TsmStarterlöschen As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents TsmStarterSuchen As ToolStripMenuItem
    Friend WithEvents TtsslDataChanged As ToolStripStatusLabel
End Class
