<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.Hauptmenue = New System.Windows.Forms.MenuStrip()
        Me.TsmTurnier = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmStarter = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmBewertung = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmDrucker = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmStarterlisteDrucken = New System.Windows.Forms.ToolStripMenuItem()
        Me.TmErgebnisseDrucken = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmTurnierQuittungen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmKehrkartenDrucken = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmBahnkartenDrucken = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmAuswerten = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tssl_CopyR = New System.Windows.Forms.StatusStrip()
        Me.TSSL_Main = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tssl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsslInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Hauptmenue.SuspendLayout()
        Me.Tssl_CopyR.SuspendLayout()
        Me.SuspendLayout()
        '
        'Hauptmenue
        '
        Me.Hauptmenue.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmTurnier, Me.TsmStarter, Me.TsmBewertung, Me.EndeToolStripMenuItem, Me.DruckenToolStripMenuItem, Me.TsmAuswerten, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.Hauptmenue.Location = New System.Drawing.Point(0, 0)
        Me.Hauptmenue.Name = "Hauptmenue"
        Me.Hauptmenue.Size = New System.Drawing.Size(1008, 24)
        Me.Hauptmenue.TabIndex = 0
        Me.Hauptmenue.Text = "Hauptmenü"
        '
        'TsmTurnier
        '
        Me.TsmTurnier.Name = "TsmTurnier"
        Me.TsmTurnier.Size = New System.Drawing.Size(171, 20)
        Me.TsmTurnier.Text = "1 &Turnier anlegen/bearbeiten"
        '
        'TsmStarter
        '
        Me.TsmStarter.Enabled = False
        Me.TsmStarter.Image = My.Resources.Resources.Stock60
        Me.TsmStarter.Name = "TsmStarter"
        Me.TsmStarter.Size = New System.Drawing.Size(78, 20)
        Me.TsmStarter.Text = "2 &Starter"
        '
        'TsmBewertung
        '
        Me.TsmBewertung.Enabled = False
        Me.TsmBewertung.Image = CType(resources.GetObject("TsmBewertung.Image"), System.Drawing.Image)
        Me.TsmBewertung.Name = "TsmBewertung"
        Me.TsmBewertung.Size = New System.Drawing.Size(155, 20)
        Me.TsmBewertung.Text = "3 &Bewertungseingaben"
        '
        'EndeToolStripMenuItem
        '
        Me.EndeToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.EndeToolStripMenuItem.Name = "EndeToolStripMenuItem"
        Me.EndeToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.EndeToolStripMenuItem.Text = "&Ende"
        '
        'DruckenToolStripMenuItem
        '
        Me.DruckenToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DruckenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmDrucker, Me.TsmStarterlisteDrucken, Me.TmErgebnisseDrucken, Me.TsmTurnierQuittungen, Me.TsmKehrkartenDrucken, Me.TsmBahnkartenDrucken})
        Me.DruckenToolStripMenuItem.Image = My.Resources.Resources.print_46933
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(88, 20)
        Me.DruckenToolStripMenuItem.Text = "5 Drucken"
        '
        'TsmDrucker
        '
        Me.TsmDrucker.Name = "TsmDrucker"
        Me.TsmDrucker.Size = New System.Drawing.Size(180, 22)
        Me.TsmDrucker.Text = "Drucker auswählen"
        '
        'TsmStarterlisteDrucken
        '
        Me.TsmStarterlisteDrucken.Enabled = False
        Me.TsmStarterlisteDrucken.Name = "TsmStarterlisteDrucken"
        Me.TsmStarterlisteDrucken.Size = New System.Drawing.Size(180, 22)
        Me.TsmStarterlisteDrucken.Text = "Startliste"
        '
        'TmErgebnisseDrucken
        '
        Me.TmErgebnisseDrucken.Enabled = False
        Me.TmErgebnisseDrucken.Name = "TmErgebnisseDrucken"
        Me.TmErgebnisseDrucken.Size = New System.Drawing.Size(180, 22)
        Me.TmErgebnisseDrucken.Text = "Ergebnisliste"
        '
        'TsmTurnierQuittungen
        '
        Me.TsmTurnierQuittungen.Enabled = False
        Me.TsmTurnierQuittungen.Name = "TsmTurnierQuittungen"
        Me.TsmTurnierQuittungen.Size = New System.Drawing.Size(180, 22)
        Me.TsmTurnierQuittungen.Text = "Turnierquittungen"
        '
        'TsmKehrkartenDrucken
        '
        Me.TsmKehrkartenDrucken.Enabled = False
        Me.TsmKehrkartenDrucken.Name = "TsmKehrkartenDrucken"
        Me.TsmKehrkartenDrucken.Size = New System.Drawing.Size(180, 22)
        Me.TsmKehrkartenDrucken.Text = "Kehrkarten"
        '
        'TsmBahnkartenDrucken
        '
        Me.TsmBahnkartenDrucken.Enabled = False
        Me.TsmBahnkartenDrucken.Name = "TsmBahnkartenDrucken"
        Me.TsmBahnkartenDrucken.Size = New System.Drawing.Size(180, 22)
        Me.TsmBahnkartenDrucken.Text = "Bahnkarten"
        '
        'TsmAuswerten
        '
        Me.TsmAuswerten.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsmAuswerten.Enabled = False
        Me.TsmAuswerten.Image = CType(resources.GetObject("TsmAuswerten.Image"), System.Drawing.Image)
        Me.TsmAuswerten.Name = "TsmAuswerten"
        Me.TsmAuswerten.Size = New System.Drawing.Size(100, 20)
        Me.TsmAuswerten.Text = "4 &Auswerten"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(25, 20)
        Me.ToolStripMenuItem1.Text = "||"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(25, 20)
        Me.ToolStripMenuItem2.Text = "||"
        '
        'Tssl_CopyR
        '
        Me.Tssl_CopyR.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSL_Main, Me.Tssl1, Me.TsslInfo})
        Me.Tssl_CopyR.Location = New System.Drawing.Point(0, 799)
        Me.Tssl_CopyR.Name = "Tssl_CopyR"
        Me.Tssl_CopyR.Size = New System.Drawing.Size(1008, 22)
        Me.Tssl_CopyR.TabIndex = 2
        Me.Tssl_CopyR.Text = "(c) Hans Muster"
        '
        'TSSL_Main
        '
        Me.TSSL_Main.Name = "TSSL_Main"
        Me.TSSL_Main.Size = New System.Drawing.Size(124, 17)
        Me.TSSL_Main.Text = "Stockturnier  Version : "
        '
        'Tssl1
        '
        Me.Tssl1.Name = "Tssl1"
        Me.Tssl1.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Tssl1.Size = New System.Drawing.Size(1, 17)
        '
        'TsslInfo
        '
        Me.TsslInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TsslInfo.Name = "TsslInfo"
        Me.TsslInfo.Size = New System.Drawing.Size(10, 17)
        Me.TsslInfo.Text = " "
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Pflaster1920
        Me.ClientSize = New System.Drawing.Size(1008, 821)
        Me.Controls.Add(Me.Tssl_CopyR)
        Me.Controls.Add(Me.Hauptmenue)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MainMenuStrip = Me.Hauptmenue
        Me.Name = "FrmMain"
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "noch kein Turnier angelegt "
        Me.Hauptmenue.ResumeLayout(False)
        Me.Hauptmenue.PerformLayout()
        Me.Tssl_CopyR.ResumeLayout(False)
        Me.Tssl_CopyR.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Hauptmenue As MenuStrip
    Friend WithEvents TsmTurnier As ToolStripMenuItem
    Friend WithEvents TsmAuswerten As ToolStripMenuItem
    Friend WithEvents TsmBewertung As ToolStripMenuItem
    Friend WithEvents TsmStarter As ToolStripMenuItem
    Friend WithEvents EndeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Tssl_CopyR As StatusStrip
    Friend WithEvents TSSL_Main As ToolStripStatusLabel
    Friend WithEvents Tssl1 As ToolStripStatusLabel
    Friend WithEvents DruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TsmStarterlisteDrucken As ToolStripMenuItem
    Friend WithEvents TmErgebnisseDrucken As ToolStripMenuItem
    Friend WithEvents TsmTurnierQuittungen As ToolStripMenuItem
    Friend WithEvents TsmKehrkartenDrucken As ToolStripMenuItem
    Friend WithEvents TsmBahnkartenDrucken As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TsmDrucker As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents TsslInfo As ToolStripStatusLabel
End Class
