<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAuswertung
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
 Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAuswertung))
 Me.LvwAuswertungsliste = New System.Windows.Forms.ListView()
 Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
 Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
 Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
 Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
 Me.lbl3aus5 = New System.Windows.Forms.Label()
 Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
 Me.tssl1 = New System.Windows.Forms.ToolStripStatusLabel()
 Me.TSSL2 = New System.Windows.Forms.ToolStripStatusLabel()
 Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
 Me.PictureBoxLogo = New System.Windows.Forms.PictureBox()
 Me.check_Kreis = New System.Windows.Forms.CheckBox()
 Me.check_Schuetzen = New System.Windows.Forms.CheckBox()
 Me.GroupBox1 = New System.Windows.Forms.GroupBox()
 Me.txtKommentar3 = New System.Windows.Forms.TextBox()
 Me.txtKommentar2 = New System.Windows.Forms.TextBox()
 Me.txtKommentar1 = New System.Windows.Forms.TextBox()
 Me.btnExport2 = New System.Windows.Forms.Button()
 Me.btnEnde2 = New System.Windows.Forms.Button()
 Me.btnDrucken = New System.Windows.Forms.Button()
 Me.StatusStrip1.SuspendLayout()
 CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
 Me.GroupBox1.SuspendLayout()
 Me.SuspendLayout()
 '
 'LvwAuswertungsliste
 '
 Me.LvwAuswertungsliste.Activation = System.Windows.Forms.ItemActivation.TwoClick
 Me.LvwAuswertungsliste.FullRowSelect = True
 Me.LvwAuswertungsliste.HideSelection = False
 resources.ApplyResources(Me.LvwAuswertungsliste, "LvwAuswertungsliste")
 Me.LvwAuswertungsliste.MultiSelect = False
 Me.LvwAuswertungsliste.Name = "LvwAuswertungsliste"
 Me.LvwAuswertungsliste.UseCompatibleStateImageBehavior = False
 Me.LvwAuswertungsliste.View = System.Windows.Forms.View.Details
 '
 'PrintPreviewDialog1
 '
 resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
 Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
 '
 'PrintDialog1
 '
 Me.PrintDialog1.UseEXDialog = True
 '
 'lbl3aus5
 '
 resources.ApplyResources(Me.lbl3aus5, "lbl3aus5")
 Me.lbl3aus5.Name = "lbl3aus5"
 '
 'StatusStrip1
 '
 Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssl1, Me.TSSL2, Me.ToolStripStatusLabel1})
 resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
 Me.StatusStrip1.Name = "StatusStrip1"
 '
 'tssl1
 '
 Me.tssl1.Name = "tssl1"
 resources.ApplyResources(Me.tssl1, "tssl1")
 '
 'TSSL2
 '
 Me.TSSL2.Name = "TSSL2"
 resources.ApplyResources(Me.TSSL2, "TSSL2")
 '
 'ToolStripStatusLabel1
 '
 Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
 resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
 '
 'PictureBoxLogo
 '
 resources.ApplyResources(Me.PictureBoxLogo, "PictureBoxLogo")
 Me.PictureBoxLogo.Name = "PictureBoxLogo"
 Me.PictureBoxLogo.TabStop = False
 '
 'check_Kreis
 '
 resources.ApplyResources(Me.check_Kreis, "check_Kreis")
 Me.check_Kreis.Name = "check_Kreis"
 Me.check_Kreis.UseVisualStyleBackColor = True
 '
 'check_Schuetzen
 '
 resources.ApplyResources(Me.check_Schuetzen, "check_Schuetzen")
 Me.check_Schuetzen.Name = "check_Schuetzen"
 Me.check_Schuetzen.UseVisualStyleBackColor = True
 '
 'GroupBox1
 '
 Me.GroupBox1.Controls.Add(Me.txtKommentar3)
 Me.GroupBox1.Controls.Add(Me.txtKommentar2)
 Me.GroupBox1.Controls.Add(Me.txtKommentar1)
 Me.GroupBox1.Controls.Add(Me.check_Kreis)
 Me.GroupBox1.Controls.Add(Me.check_Schuetzen)
 resources.ApplyResources(Me.GroupBox1, "GroupBox1")
 Me.GroupBox1.Name = "GroupBox1"
 Me.GroupBox1.TabStop = False
 '
 'txtKommentar3
 '
 resources.ApplyResources(Me.txtKommentar3, "txtKommentar3")
 Me.txtKommentar3.Name = "txtKommentar3"
 '
 'txtKommentar2
 '
 resources.ApplyResources(Me.txtKommentar2, "txtKommentar2")
 Me.txtKommentar2.Name = "txtKommentar2"
 '
 'txtKommentar1
 '
 resources.ApplyResources(Me.txtKommentar1, "txtKommentar1")
 Me.txtKommentar1.Name = "txtKommentar1"
 '
 'btnExport2
 '
 resources.ApplyResources(Me.btnExport2, "btnExport2")
 Me.btnExport2.Name = "btnExport2"
 Me.btnExport2.UseVisualStyleBackColor = True
 '
 'btnEnde2
 '
 resources.ApplyResources(Me.btnEnde2, "btnEnde2")
 Me.btnEnde2.Name = "btnEnde2"
 Me.btnEnde2.UseVisualStyleBackColor = True
 '
 'btnDrucken
 '
 resources.ApplyResources(Me.btnDrucken, "btnDrucken")
 Me.btnDrucken.Name = "btnDrucken"
 Me.btnDrucken.UseVisualStyleBackColor = True
 '
 'FrmAuswertung
 '
 resources.ApplyResources(Me, "$this")
 Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
 Me.Controls.Add(Me.btnDrucken)
 Me.Controls.Add(Me.btnExport2)
 Me.Controls.Add(Me.btnEnde2)
 Me.Controls.Add(Me.GroupBox1)
 Me.Controls.Add(Me.PictureBoxLogo)
 Me.Controls.Add(Me.StatusStrip1)
 Me.Controls.Add(Me.lbl3aus5)
 Me.Controls.Add(Me.LvwAuswertungsliste)
 Me.Name = "FrmAuswertung"
 Me.StatusStrip1.ResumeLayout(False)
 Me.StatusStrip1.PerformLayout()
 CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
 Me.GroupBox1.ResumeLayout(False)
 Me.GroupBox1.PerformLayout()
 Me.ResumeLayout(False)
 Me.PerformLayout()

End Sub
    Friend WithEvents LvwAuswertungsliste As System.Windows.Forms.ListView
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents lbl3aus5 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssl1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents check_Kreis As System.Windows.Forms.CheckBox
    Friend WithEvents check_Schuetzen As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExport2 As System.Windows.Forms.Button
    Friend WithEvents btnEnde2 As System.Windows.Forms.Button
    Friend WithEvents btnDrucken As System.Windows.Forms.Button
    Friend WithEvents txtKommentar1 As System.Windows.Forms.TextBox
    Friend WithEvents TSSL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtKommentar3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKommentar2 As System.Windows.Forms.TextBox

End Class
