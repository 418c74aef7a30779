<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDruckeStartlisteNeu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDruckeStartlisteNeu))
        Me.txtKommentar1 = New System.Windows.Forms.TextBox()
        Me.btnDruck = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnEnde = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.check_Kreis = New System.Windows.Forms.CheckBox()
        Me.check_Kommentar = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.txtKommentar2 = New System.Windows.Forms.TextBox()
        Me.lblKomentare = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtKommentar1
        '
        Me.txtKommentar1.Location = New System.Drawing.Point(272, 14)
        Me.txtKommentar1.MaxLength = 60
        Me.txtKommentar1.Multiline = True
        Me.txtKommentar1.Name = "txtKommentar1"
        Me.txtKommentar1.Size = New System.Drawing.Size(132, 21)
        Me.txtKommentar1.TabIndex = 446
        Me.txtKommentar1.Visible = False
        '
        'btnDruck
        '
        Me.btnDruck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDruck.Location = New System.Drawing.Point(466, 13)
        Me.btnDruck.Name = "btnDruck"
        Me.btnDruck.Size = New System.Drawing.Size(79, 23)
        Me.btnDruck.TabIndex = 445
        Me.btnDruck.Text = "&Drucken"
        Me.btnDruck.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnExport.Location = New System.Drawing.Point(466, 52)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(79, 39)
        Me.btnExport.TabIndex = 443
        Me.btnExport.Text = "Export zu  &CVS"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnEnde
        '
        Me.btnEnde.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnEnde.Location = New System.Drawing.Point(562, 12)
        Me.btnEnde.Name = "btnEnde"
        Me.btnEnde.Size = New System.Drawing.Size(75, 23)
        Me.btnEnde.TabIndex = 444
        Me.btnEnde.Text = "&Ende"
        Me.btnEnde.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.check_Kreis)
        Me.GroupBox1.Controls.Add(Me.check_Kommentar)
        Me.GroupBox1.Location = New System.Drawing.Point(95, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 79)
        Me.GroupBox1.TabIndex = 442
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Optionen"
        '
        'check_Kreis
        '
        Me.check_Kreis.AutoSize = True
        Me.check_Kreis.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.check_Kreis.Location = New System.Drawing.Point(6, 22)
        Me.check_Kreis.Name = "check_Kreis"
        Me.check_Kreis.Size = New System.Drawing.Size(149, 17)
        Me.check_Kreis.TabIndex = 432
        Me.check_Kreis.Text = "Ausdruck mit Kreis/Nation"
        Me.check_Kreis.UseVisualStyleBackColor = True
        '
        'check_Kommentar
        '
        Me.check_Kommentar.AutoSize = True
        Me.check_Kommentar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.check_Kommentar.Location = New System.Drawing.Point(6, 45)
        Me.check_Kommentar.Name = "check_Kommentar"
        Me.check_Kommentar.Size = New System.Drawing.Size(107, 17)
        Me.check_Kommentar.TabIndex = 433
        Me.check_Kommentar.Text = "mit Kommentaren"
        Me.check_Kommentar.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.InitialImage = My.Resources.Resources.Stock
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(66, 79)
        Me.PictureBox1.TabIndex = 441
        Me.PictureBox1.TabStop = False
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(10, 120)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(597, 300)
        Me.PrintPreviewControl1.TabIndex = 447
        '
        'txtKommentar2
        '
        Me.txtKommentar2.Location = New System.Drawing.Point(272, 41)
        Me.txtKommentar2.MaxLength = 60
        Me.txtKommentar2.Multiline = True
        Me.txtKommentar2.Name = "txtKommentar2"
        Me.txtKommentar2.Size = New System.Drawing.Size(132, 21)
        Me.txtKommentar2.TabIndex = 448
        Me.txtKommentar2.Visible = False
        '
        'lblKomentare
        '
        Me.lblKomentare.AutoSize = True
        Me.lblKomentare.Location = New System.Drawing.Point(272, 77)
        Me.lblKomentare.Name = "lblKomentare"
        Me.lblKomentare.Size = New System.Drawing.Size(147, 13)
        Me.lblKomentare.TabIndex = 449
        Me.lblKomentare.Text = "optional 2 Zeilen Kommentare"
        Me.lblKomentare.Visible = False
        '
        'FrmDruckeStartlisteNeu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 450)
        Me.Controls.Add(Me.lblKomentare)
        Me.Controls.Add(Me.txtKommentar2)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.txtKommentar1)
        Me.Controls.Add(Me.btnDruck)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnEnde)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmDruckeStartlisteNeu"
        Me.Text = "Drucke Startliste"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtKommentar1 As System.Windows.Forms.TextBox
    Friend WithEvents btnDruck As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnEnde As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents check_Kreis As System.Windows.Forms.CheckBox
    Friend WithEvents check_Kommentar As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents txtKommentar2 As System.Windows.Forms.TextBox
    Friend WithEvents lblKomentare As System.Windows.Forms.Label
End Class
