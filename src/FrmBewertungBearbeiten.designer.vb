<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBewertungBearbeiten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBewertungBearbeiten))
        Me.LblSpielPunkteLinks = New System.Windows.Forms.Label()
        Me.TxtSpielPunkteLinks = New System.Windows.Forms.TextBox()
        Me.cmBSpielnr = New System.Windows.Forms.ComboBox()
        Me.LblSpiel = New System.Windows.Forms.Label()
        Me.LblStockPunkteLinks = New System.Windows.Forms.Label()
        Me.TxtStockPunkteLinks = New System.Windows.Forms.TextBox()
        Me.LblStrafPunkteLinks = New System.Windows.Forms.Label()
        Me.LblStockPunkteRechts = New System.Windows.Forms.Label()
        Me.LblSpielPunkteRechts = New System.Windows.Forms.Label()
        Me.TxtSpielPunkteRechts = New System.Windows.Forms.TextBox()
        Me.grpBoxGegner = New System.Windows.Forms.GroupBox()
        Me.TxtStockPunkteRechts = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblStartNrRechts = New System.Windows.Forms.Label()
        Me.LblVereinsnameRechts = New System.Windows.Forms.Label()
        Me.LblSpielStrafenRechts = New System.Windows.Forms.Label()
        Me.TxtSpielstrafenRechts = New System.Windows.Forms.TextBox()
        Me.TxtStBerRechts = New System.Windows.Forms.TextBox()
        Me.LblStockPunkteBerechnetRechts = New System.Windows.Forms.Label()
        Me.LblStrafPunkteRechts = New System.Windows.Forms.Label()
        Me.TxtStrafPunkteRechts = New System.Windows.Forms.TextBox()
        Me.grpBoxLinks = New System.Windows.Forms.GroupBox()
        Me.LbLStart_Verein = New System.Windows.Forms.Label()
        Me.LblStartNrLinks = New System.Windows.Forms.Label()
        Me.LblVereinsNameLinks = New System.Windows.Forms.Label()
        Me.LblVerein = New System.Windows.Forms.Label()
        Me.LblSpielStrafenLinks = New System.Windows.Forms.Label()
        Me.TxtSpielstrafenLinks = New System.Windows.Forms.TextBox()
        Me.TxtStBerLinks = New System.Windows.Forms.TextBox()
        Me.LblStockPunkteBerechnetLLinks = New System.Windows.Forms.Label()
        Me.TxtStrafPunkteLinks = New System.Windows.Forms.TextBox()
        Me.LblBahn = New System.Windows.Forms.Label()
        Me.cmbBahnNr = New System.Windows.Forms.ComboBox()
        Me.LblAussetzer = New System.Windows.Forms.Label()
        Me.LblSpiegel = New System.Windows.Forms.Label()
        Me.TxtHinweise = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.lblAuswertungOkt22 = New System.Windows.Forms.Label()
        Me.grpBoxGegner.SuspendLayout()
        Me.grpBoxLinks.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblSpielPunkteLinks
        '
        Me.LblSpielPunkteLinks.AutoSize = True
        Me.LblSpielPunkteLinks.Location = New System.Drawing.Point(278, 126)
        Me.LblSpielPunkteLinks.Name = "LblSpielPunkteLinks"
        Me.LblSpielPunkteLinks.Size = New System.Drawing.Size(69, 13)
        Me.LblSpielPunkteLinks.TabIndex = 31
        Me.LblSpielPunkteLinks.Text = "=Spielpunkte"
        '
        'TxtSpielPunkteLinks
        '
        Me.TxtSpielPunkteLinks.Enabled = False
        Me.TxtSpielPunkteLinks.Location = New System.Drawing.Point(281, 147)
        Me.TxtSpielPunkteLinks.Name = "TxtSpielPunkteLinks"
        Me.TxtSpielPunkteLinks.Size = New System.Drawing.Size(44, 20)
        Me.TxtSpielPunkteLinks.TabIndex = 22
        Me.TxtSpielPunkteLinks.Text = "0"
        '
        'cmBSpielnr
        '
        Me.cmBSpielnr.BackColor = System.Drawing.Color.White
        Me.cmBSpielnr.FormatString = "N0"
        Me.cmBSpielnr.FormattingEnabled = True
        Me.cmBSpielnr.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        Me.cmBSpielnr.Location = New System.Drawing.Point(26, 18)
        Me.cmBSpielnr.Name = "cmBSpielnr"
        Me.cmBSpielnr.Size = New System.Drawing.Size(55, 21)
        Me.cmBSpielnr.TabIndex = 1
        '
        'LblSpiel
        '
        Me.LblSpiel.AutoSize = True
        Me.LblSpiel.Location = New System.Drawing.Point(23, 2)
        Me.LblSpiel.Name = "LblSpiel"
        Me.LblSpiel.Size = New System.Drawing.Size(30, 13)
        Me.LblSpiel.TabIndex = 39
        Me.LblSpiel.Text = "Spiel"
        '
        'LblStockPunkteLinks
        '
        Me.LblStockPunkteLinks.AutoSize = True
        Me.LblStockPunkteLinks.Location = New System.Drawing.Point(13, 71)
        Me.LblStockPunkteLinks.Name = "LblStockPunkteLinks"
        Me.LblStockPunkteLinks.Size = New System.Drawing.Size(68, 13)
        Me.LblStockPunkteLinks.TabIndex = 44
        Me.LblStockPunkteLinks.Text = "Stockpunkte"
        '
        'TxtStockPunkteLinks
        '
        Me.TxtStockPunkteLinks.Location = New System.Drawing.Point(16, 97)
        Me.TxtStockPunkteLinks.MaxLength = 2
        Me.TxtStockPunkteLinks.Name = "TxtStockPunkteLinks"
        Me.TxtStockPunkteLinks.Size = New System.Drawing.Size(44, 20)
        Me.TxtStockPunkteLinks.TabIndex = 3
        Me.TxtStockPunkteLinks.Text = "0"
        '
        'LblStrafPunkteLinks
        '
        Me.LblStrafPunkteLinks.AutoSize = True
        Me.LblStrafPunkteLinks.ForeColor = System.Drawing.Color.Red
        Me.LblStrafPunkteLinks.Location = New System.Drawing.Point(141, 71)
        Me.LblStrafPunkteLinks.Name = "LblStrafPunkteLinks"
        Me.LblStrafPunkteLinks.Size = New System.Drawing.Size(68, 13)
        Me.LblStrafPunkteLinks.TabIndex = 46
        Me.LblStrafPunkteLinks.Text = "- Strafpunkte"
        '
        'LblStockPunkteRechts
        '
        Me.LblStockPunkteRechts.AutoSize = True
        Me.LblStockPunkteRechts.Location = New System.Drawing.Point(6, 71)
        Me.LblStockPunkteRechts.Name = "LblStockPunkteRechts"
        Me.LblStockPunkteRechts.Size = New System.Drawing.Size(70, 13)
        Me.LblStockPunkteRechts.TabIndex = 50
        Me.LblStockPunkteRechts.Text = "Stocklpunkte"
        '
        'LblSpielPunkteRechts
        '
        Me.LblSpielPunkteRechts.AutoSize = True
        Me.LblSpielPunkteRechts.Location = New System.Drawing.Point(289, 126)
        Me.LblSpielPunkteRechts.Name = "LblSpielPunkteRechts"
        Me.LblSpielPunkteRechts.Size = New System.Drawing.Size(69, 13)
        Me.LblSpielPunkteRechts.TabIndex = 48
        Me.LblSpielPunkteRechts.Text = "=Spielpunkte"
        '
        'TxtSpielPunkteRechts
        '
        Me.TxtSpielPunkteRechts.Enabled = False
        Me.TxtSpielPunkteRechts.Location = New System.Drawing.Point(290, 146)
        Me.TxtSpielPunkteRechts.Name = "TxtSpielPunkteRechts"
        Me.TxtSpielPunkteRechts.Size = New System.Drawing.Size(44, 20)
        Me.TxtSpielPunkteRechts.TabIndex = 47
        Me.TxtSpielPunkteRechts.Text = "0"
        '
        'grpBoxGegner
        '
        Me.grpBoxGegner.BackColor = System.Drawing.Color.LightBlue
        Me.grpBoxGegner.Controls.Add(Me.TxtStockPunkteRechts)
        Me.grpBoxGegner.Controls.Add(Me.Label2)
        Me.grpBoxGegner.Controls.Add(Me.LblStartNrRechts)
        Me.grpBoxGegner.Controls.Add(Me.LblVereinsnameRechts)
        Me.grpBoxGegner.Controls.Add(Me.LblSpielStrafenRechts)
        Me.grpBoxGegner.Controls.Add(Me.TxtSpielstrafenRechts)
        Me.grpBoxGegner.Controls.Add(Me.TxtStBerRechts)
        Me.grpBoxGegner.Controls.Add(Me.LblStockPunkteBerechnetRechts)
        Me.grpBoxGegner.Controls.Add(Me.LblStrafPunkteRechts)
        Me.grpBoxGegner.Controls.Add(Me.TxtStrafPunkteRechts)
        Me.grpBoxGegner.Controls.Add(Me.LblStockPunkteRechts)
        Me.grpBoxGegner.Controls.Add(Me.LblSpielPunkteRechts)
        Me.grpBoxGegner.Controls.Add(Me.TxtSpielPunkteRechts)
        Me.grpBoxGegner.Location = New System.Drawing.Point(412, 48)
        Me.grpBoxGegner.Name = "grpBoxGegner"
        Me.grpBoxGegner.Size = New System.Drawing.Size(371, 183)
        Me.grpBoxGegner.TabIndex = 54
        Me.grpBoxGegner.TabStop = False
        Me.grpBoxGegner.Text = "Rechts"
        '
        'TxtStockPunkteRechts
        '
        Me.TxtStockPunkteRechts.Location = New System.Drawing.Point(6, 97)
        Me.TxtStockPunkteRechts.MaxLength = 2
        Me.TxtStockPunkteRechts.Name = "TxtStockPunkteRechts"
        Me.TxtStockPunkteRechts.Size = New System.Drawing.Size(44, 20)
        Me.TxtStockPunkteRechts.TabIndex = 5
        Me.TxtStockPunkteRechts.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Startnummer            Verein"
        '
        'LblStartNrRechts
        '
        Me.LblStartNrRechts.AutoSize = True
        Me.LblStartNrRechts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStartNrRechts.Location = New System.Drawing.Point(6, 36)
        Me.LblStartNrRechts.Name = "LblStartNrRechts"
        Me.LblStartNrRechts.Size = New System.Drawing.Size(25, 15)
        Me.LblStartNrRechts.TabIndex = 69
        Me.LblStartNrRechts.Text = """.."""
        '
        'LblVereinsnameRechts
        '
        Me.LblVereinsnameRechts.AutoSize = True
        Me.LblVereinsnameRechts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVereinsnameRechts.Location = New System.Drawing.Point(94, 39)
        Me.LblVereinsnameRechts.Name = "LblVereinsnameRechts"
        Me.LblVereinsnameRechts.Size = New System.Drawing.Size(27, 16)
        Me.LblVereinsnameRechts.TabIndex = 68
        Me.LblVereinsnameRechts.Text = """.."""
        '
        'LblSpielStrafenRechts
        '
        Me.LblSpielStrafenRechts.AutoSize = True
        Me.LblSpielStrafenRechts.ForeColor = System.Drawing.Color.Red
        Me.LblSpielStrafenRechts.Location = New System.Drawing.Point(129, 126)
        Me.LblSpielStrafenRechts.Name = "LblSpielStrafenRechts"
        Me.LblSpielStrafenRechts.Size = New System.Drawing.Size(68, 13)
        Me.LblSpielStrafenRechts.TabIndex = 67
        Me.LblSpielStrafenRechts.Text = "- Spielstrafen"
        '
        'TxtSpielstrafenRechts
        '
        Me.TxtSpielstrafenRechts.BackColor = System.Drawing.Color.LightSalmon
        Me.TxtSpielstrafenRechts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSpielstrafenRechts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSpielstrafenRechts.ForeColor = System.Drawing.Color.Red
        Me.TxtSpielstrafenRechts.Location = New System.Drawing.Point(132, 146)
        Me.TxtSpielstrafenRechts.MaxLength = 2
        Me.TxtSpielstrafenRechts.Name = "TxtSpielstrafenRechts"
        Me.TxtSpielstrafenRechts.ShortcutsEnabled = False
        Me.TxtSpielstrafenRechts.Size = New System.Drawing.Size(44, 20)
        Me.TxtSpielstrafenRechts.TabIndex = 9
        '
        'TxtStBerRechts
        '
        Me.TxtStBerRechts.Enabled = False
        Me.TxtStBerRechts.Location = New System.Drawing.Point(287, 97)
        Me.TxtStBerRechts.Name = "TxtStBerRechts"
        Me.TxtStBerRechts.Size = New System.Drawing.Size(44, 20)
        Me.TxtStBerRechts.TabIndex = 65
        Me.TxtStBerRechts.Text = "0"
        '
        'LblStockPunkteBerechnetRechts
        '
        Me.LblStockPunkteBerechnetRechts.AutoSize = True
        Me.LblStockPunkteBerechnetRechts.Location = New System.Drawing.Point(283, 71)
        Me.LblStockPunkteBerechnetRechts.Name = "LblStockPunkteBerechnetRechts"
        Me.LblStockPunkteBerechnetRechts.Size = New System.Drawing.Size(48, 13)
        Me.LblStockPunkteBerechnetRechts.TabIndex = 64
        Me.LblStockPunkteBerechnetRechts.Text = "=StockP"
        '
        'LblStrafPunkteRechts
        '
        Me.LblStrafPunkteRechts.AutoSize = True
        Me.LblStrafPunkteRechts.ForeColor = System.Drawing.Color.Red
        Me.LblStrafPunkteRechts.Location = New System.Drawing.Point(135, 71)
        Me.LblStrafPunkteRechts.Name = "LblStrafPunkteRechts"
        Me.LblStrafPunkteRechts.Size = New System.Drawing.Size(65, 13)
        Me.LblStrafPunkteRechts.TabIndex = 63
        Me.LblStrafPunkteRechts.Text = "-Strafpunkte"
        '
        'TxtStrafPunkteRechts
        '
        Me.TxtStrafPunkteRechts.Location = New System.Drawing.Point(132, 97)
        Me.TxtStrafPunkteRechts.MaxLength = 2
        Me.TxtStrafPunkteRechts.Name = "TxtStrafPunkteRechts"
        Me.TxtStrafPunkteRechts.Size = New System.Drawing.Size(44, 20)
        Me.TxtStrafPunkteRechts.TabIndex = 9
        Me.TxtStrafPunkteRechts.Text = "0"
        '
        'grpBoxLinks
        '
        Me.grpBoxLinks.BackColor = System.Drawing.Color.Honeydew
        Me.grpBoxLinks.Controls.Add(Me.LbLStart_Verein)
        Me.grpBoxLinks.Controls.Add(Me.LblStartNrLinks)
        Me.grpBoxLinks.Controls.Add(Me.LblVereinsNameLinks)
        Me.grpBoxLinks.Controls.Add(Me.LblVerein)
        Me.grpBoxLinks.Controls.Add(Me.LblSpielStrafenLinks)
        Me.grpBoxLinks.Controls.Add(Me.TxtSpielstrafenLinks)
        Me.grpBoxLinks.Controls.Add(Me.TxtStBerLinks)
        Me.grpBoxLinks.Controls.Add(Me.LblStockPunkteBerechnetLLinks)
        Me.grpBoxLinks.Controls.Add(Me.TxtStrafPunkteLinks)
        Me.grpBoxLinks.Controls.Add(Me.LblStrafPunkteLinks)
        Me.grpBoxLinks.Controls.Add(Me.LblStockPunkteLinks)
        Me.grpBoxLinks.Controls.Add(Me.TxtStockPunkteLinks)
        Me.grpBoxLinks.Controls.Add(Me.LblSpielPunkteLinks)
        Me.grpBoxLinks.Controls.Add(Me.TxtSpielPunkteLinks)
        Me.grpBoxLinks.Location = New System.Drawing.Point(12, 48)
        Me.grpBoxLinks.Name = "grpBoxLinks"
        Me.grpBoxLinks.Size = New System.Drawing.Size(380, 183)
        Me.grpBoxLinks.TabIndex = 55
        Me.grpBoxLinks.TabStop = False
        Me.grpBoxLinks.Text = "Links"
        '
        'LbLStart_Verein
        '
        Me.LbLStart_Verein.AutoSize = True
        Me.LbLStart_Verein.Location = New System.Drawing.Point(9, 16)
        Me.LbLStart_Verein.Name = "LbLStart_Verein"
        Me.LbLStart_Verein.Size = New System.Drawing.Size(132, 13)
        Me.LbLStart_Verein.TabIndex = 72
        Me.LbLStart_Verein.Text = "Startnummer            Verein"
        '
        'LblStartNrLinks
        '
        Me.LblStartNrLinks.AutoSize = True
        Me.LblStartNrLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStartNrLinks.Location = New System.Drawing.Point(13, 35)
        Me.LblStartNrLinks.Name = "LblStartNrLinks"
        Me.LblStartNrLinks.Size = New System.Drawing.Size(25, 15)
        Me.LblStartNrLinks.TabIndex = 71
        Me.LblStartNrLinks.Text = """.."""
        '
        'LblVereinsNameLinks
        '
        Me.LblVereinsNameLinks.AutoSize = True
        Me.LblVereinsNameLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVereinsNameLinks.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblVereinsNameLinks.Location = New System.Drawing.Point(104, 35)
        Me.LblVereinsNameLinks.Name = "LblVereinsNameLinks"
        Me.LblVereinsNameLinks.Size = New System.Drawing.Size(27, 16)
        Me.LblVereinsNameLinks.TabIndex = 70
        Me.LblVereinsNameLinks.Text = """.."""
        '
        'LblVerein
        '
        Me.LblVerein.AutoSize = True
        Me.LblVerein.Location = New System.Drawing.Point(104, 35)
        Me.LblVerein.Name = "LblVerein"
        Me.LblVerein.Size = New System.Drawing.Size(0, 13)
        Me.LblVerein.TabIndex = 69
        '
        'LblSpielStrafenLinks
        '
        Me.LblSpielStrafenLinks.AutoSize = True
        Me.LblSpielStrafenLinks.ForeColor = System.Drawing.Color.Red
        Me.LblSpielStrafenLinks.Location = New System.Drawing.Point(136, 131)
        Me.LblSpielStrafenLinks.Name = "LblSpielStrafenLinks"
        Me.LblSpielStrafenLinks.Size = New System.Drawing.Size(68, 13)
        Me.LblSpielStrafenLinks.TabIndex = 63
        Me.LblSpielStrafenLinks.Text = "- Spielstrafen"
        '
        'TxtSpielstrafenLinks
        '
        Me.TxtSpielstrafenLinks.BackColor = System.Drawing.Color.LightSalmon
        Me.TxtSpielstrafenLinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSpielstrafenLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSpielstrafenLinks.ForeColor = System.Drawing.Color.Red
        Me.TxtSpielstrafenLinks.Location = New System.Drawing.Point(139, 147)
        Me.TxtSpielstrafenLinks.MaxLength = 2
        Me.TxtSpielstrafenLinks.Name = "TxtSpielstrafenLinks"
        Me.TxtSpielstrafenLinks.Size = New System.Drawing.Size(44, 20)
        Me.TxtSpielstrafenLinks.TabIndex = 8
        '
        'TxtStBerLinks
        '
        Me.TxtStBerLinks.Enabled = False
        Me.TxtStBerLinks.Location = New System.Drawing.Point(281, 97)
        Me.TxtStBerLinks.Name = "TxtStBerLinks"
        Me.TxtStBerLinks.Size = New System.Drawing.Size(44, 20)
        Me.TxtStBerLinks.TabIndex = 49
        Me.TxtStBerLinks.Text = "0"
        '
        'LblStockPunkteBerechnetLLinks
        '
        Me.LblStockPunkteBerechnetLLinks.AutoSize = True
        Me.LblStockPunkteBerechnetLLinks.Location = New System.Drawing.Point(277, 71)
        Me.LblStockPunkteBerechnetLLinks.Name = "LblStockPunkteBerechnetLLinks"
        Me.LblStockPunkteBerechnetLLinks.Size = New System.Drawing.Size(48, 13)
        Me.LblStockPunkteBerechnetLLinks.TabIndex = 48
        Me.LblStockPunkteBerechnetLLinks.Text = "=StockP"
        '
        'TxtStrafPunkteLinks
        '
        Me.TxtStrafPunkteLinks.ForeColor = System.Drawing.Color.Red
        Me.TxtStrafPunkteLinks.Location = New System.Drawing.Point(139, 97)
        Me.TxtStrafPunkteLinks.MaxLength = 2
        Me.TxtStrafPunkteLinks.Name = "TxtStrafPunkteLinks"
        Me.TxtStrafPunkteLinks.Size = New System.Drawing.Size(44, 20)
        Me.TxtStrafPunkteLinks.TabIndex = 7
        Me.TxtStrafPunkteLinks.Text = "0"
        '
        'LblBahn
        '
        Me.LblBahn.AutoSize = True
        Me.LblBahn.Location = New System.Drawing.Point(113, 2)
        Me.LblBahn.Name = "LblBahn"
        Me.LblBahn.Size = New System.Drawing.Size(32, 13)
        Me.LblBahn.TabIndex = 57
        Me.LblBahn.Text = "Bahn"
        '
        'cmbBahnNr
        '
        Me.cmbBahnNr.BackColor = System.Drawing.Color.White
        Me.cmbBahnNr.FormatString = "N0"
        Me.cmbBahnNr.FormattingEnabled = True
        Me.cmbBahnNr.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7"})
        Me.cmbBahnNr.Location = New System.Drawing.Point(116, 17)
        Me.cmbBahnNr.Name = "cmbBahnNr"
        Me.cmbBahnNr.Size = New System.Drawing.Size(55, 21)
        Me.cmbBahnNr.TabIndex = 2
        '
        'LblAussetzer
        '
        Me.LblAussetzer.AutoSize = True
        Me.LblAussetzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAussetzer.Location = New System.Drawing.Point(359, 17)
        Me.LblAussetzer.Name = "LblAussetzer"
        Me.LblAussetzer.Size = New System.Drawing.Size(106, 18)
        Me.LblAussetzer.TabIndex = 60
        Me.LblAussetzer.Text = "Aussetzer hat: "
        '
        'LblSpiegel
        '
        Me.LblSpiegel.AutoSize = True
        Me.LblSpiegel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSpiegel.Location = New System.Drawing.Point(186, 17)
        Me.LblSpiegel.Name = "LblSpiegel"
        Me.LblSpiegel.Size = New System.Drawing.Size(68, 18)
        Me.LblSpiegel.TabIndex = 61
        Me.LblSpiegel.Text = "Spiegel:  "
        '
        'TxtHinweise
        '
        Me.TxtHinweise.Location = New System.Drawing.Point(14, 251)
        Me.TxtHinweise.Multiline = True
        Me.TxtHinweise.Name = "TxtHinweise"
        Me.TxtHinweise.Size = New System.Drawing.Size(380, 62)
        Me.TxtHinweise.TabIndex = 62
        Me.TxtHinweise.Text = "Einfachste Reihenfolge der Eingaben: Spiel, Bahn, Stockpunkte links, Stockpunkte " &
    "rechts und bestätigen mit Speichern"
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.Location = New System.Drawing.Point(575, 290)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "Bewertung &Speichern"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(679, 269)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(104, 44)
        Me.btn_Cancel.TabIndex = 6
        Me.btn_Cancel.Text = "&Ende der Eingaben"
        '
        'lblAuswertungOkt22
        '
        Me.lblAuswertungOkt22.AutoSize = True
        Me.lblAuswertungOkt22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAuswertungOkt22.Location = New System.Drawing.Point(418, 254)
        Me.lblAuswertungOkt22.Name = "lblAuswertungOkt22"
        Me.lblAuswertungOkt22.Size = New System.Drawing.Size(159, 13)
        Me.lblAuswertungOkt22.TabIndex = 452
        Me.lblAuswertungOkt22.Text = "Auswertung nach Regeln Okt22"
        '
        'FrmBewertungBearbeiten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 325)
        Me.Controls.Add(Me.lblAuswertungOkt22)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TxtHinweise)
        Me.Controls.Add(Me.LblSpiegel)
        Me.Controls.Add(Me.LblAussetzer)
        Me.Controls.Add(Me.cmbBahnNr)
        Me.Controls.Add(Me.LblBahn)
        Me.Controls.Add(Me.grpBoxLinks)
        Me.Controls.Add(Me.grpBoxGegner)
        Me.Controls.Add(Me.LblSpiel)
        Me.Controls.Add(Me.cmBSpielnr)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBewertungBearbeiten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bewertung neu"
        Me.grpBoxGegner.ResumeLayout(False)
        Me.grpBoxGegner.PerformLayout()
        Me.grpBoxLinks.ResumeLayout(False)
        Me.grpBoxLinks.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblSpielPunkteLinks As Label
    Friend WithEvents TxtSpielPunkteLinks As TextBox
    Friend WithEvents cmBSpielnr As ComboBox
    Friend WithEvents LblSpiel As Label
    Friend WithEvents LblStockPunkteLinks As Label
    Friend WithEvents TxtStockPunkteLinks As TextBox
    Friend WithEvents LblStrafPunkteLinks As Label
    Friend WithEvents lblStrafPRechts As Label
    Friend WithEvents LblStockPunkteRechts As Label
    Friend WithEvents LblSpielPunkteRechts As Label
    Friend WithEvents TxtSpielPunkteRechts As TextBox
    Friend WithEvents grpBoxGegner As GroupBox
    Friend WithEvents grpBoxLinks As GroupBox
    Friend WithEvents LblBahn As Label
    Friend WithEvents cmbBahnNr As ComboBox
    Friend WithEvents LblAussetzer As Label
    Friend WithEvents LblSpiegel As Label
    Friend WithEvents TxtHinweise As TextBox
    Friend WithEvents TxtStrafPunkteLinks As TextBox
    Friend WithEvents TxtStrafPunkteRechts As TextBox
    Friend WithEvents LblStrafPunkteRechts As Label
    Friend WithEvents LblStockPunkteBerechnetLLinks As Label
    Friend WithEvents TxtStBerLinks As TextBox
    Friend WithEvents TxtStBerRechts As TextBox
    Friend WithEvents LblStockPunkteBerechnetRechts As Label
    Friend WithEvents TxtSpielstrafenLinks As TextBox
    Friend WithEvents LblSpielStrafenLinks As Label
    Friend WithEvents LblSpielStrafenRechts As Label
    Friend WithEvents TxtSpielstrafenRechts As TextBox
    Friend WithEvents LblVereinsnameRechts As Label
    Friend WithEvents LblVerein As Label
    Friend WithEvents LblVereinsNameLinks As Label
    Friend WithEvents LblStartNrRechts As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents LblStartNrLinks As Label
    Friend WithEvents LbLStart_Verein As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents btnOK As Button
    Friend WithEvents btn_Cancel As Button
    Friend WithEvents lblAuswertungOkt22 As Label
    Friend WithEvents TxtStockPunkteRechts As TextBox
End Class
