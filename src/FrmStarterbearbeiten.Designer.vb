<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStarterbearbeiten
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
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.btnNeuerStarter = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.txtKreis = New System.Windows.Forms.TextBox()
        Me.txtSch3 = New System.Windows.Forms.TextBox()
        Me.txtSch1 = New System.Windows.Forms.TextBox()
        Me.txtSch2 = New System.Windows.Forms.TextBox()
        Me.txtVerein = New System.Windows.Forms.TextBox()
        Me.txtReserve = New System.Windows.Forms.TextBox()
        Me.txtSch4 = New System.Windows.Forms.TextBox()
        Me.lblStarNr = New System.Windows.Forms.Label()
        Me.lblVerein = New System.Windows.Forms.Label()
        Me.lblKreis = New System.Windows.Forms.Label()
        Me.lblSch3 = New System.Windows.Forms.Label()
        Me.lblSch4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblsch2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblHinweis = New System.Windows.Forms.Label()
        Me.cmbStartnr = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(271, 239)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(125, 23)
        Me.btn_Cancel.TabIndex = 10
        Me.btn_Cancel.Text = "Eingaben beenden"
        '
        'btnNeuerStarter
        '
        Me.btnNeuerStarter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNeuerStarter.Location = New System.Drawing.Point(176, 239)
        Me.btnNeuerStarter.Name = "btnNeuerStarter"
        Me.btnNeuerStarter.Size = New System.Drawing.Size(89, 23)
        Me.btnNeuerStarter.TabIndex = 9
        Me.btnNeuerStarter.Text = "Neuer Starter"
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_OK.Location = New System.Drawing.Point(12, 239)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(142, 23)
        Me.btn_OK.TabIndex = 8
        Me.btn_OK.Text = "Änderungen übernehmen"
        '
        'txtKreis
        '
        Me.txtKreis.Location = New System.Drawing.Point(22, 98)
        Me.txtKreis.Name = "txtKreis"
        Me.txtKreis.Size = New System.Drawing.Size(52, 20)
        Me.txtKreis.TabIndex = 3
        '
        'txtSch3
        '
        Me.txtSch3.Location = New System.Drawing.Point(22, 198)
        Me.txtSch3.MaxLength = 18
        Me.txtSch3.Name = "txtSch3"
        Me.txtSch3.Size = New System.Drawing.Size(132, 20)
        Me.txtSch3.TabIndex = 6
        '
        'txtSch1
        '
        Me.txtSch1.Location = New System.Drawing.Point(22, 146)
        Me.txtSch1.MaxLength = 16
        Me.txtSch1.Name = "txtSch1"
        Me.txtSch1.Size = New System.Drawing.Size(132, 20)
        Me.txtSch1.TabIndex = 4
        '
        'txtSch2
        '
        Me.txtSch2.Location = New System.Drawing.Point(174, 146)
        Me.txtSch2.MaxLength = 18
        Me.txtSch2.Multiline = True
        Me.txtSch2.Name = "txtSch2"
        Me.txtSch2.Size = New System.Drawing.Size(146, 20)
        Me.txtSch2.TabIndex = 5
        '
        'txtVerein
        '
        Me.txtVerein.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVerein.Location = New System.Drawing.Point(138, 46)
        Me.txtVerein.MaxLength = 25
        Me.txtVerein.Name = "txtVerein"
        Me.txtVerein.Size = New System.Drawing.Size(258, 20)
        Me.txtVerein.TabIndex = 2
        '
        'txtReserve
        '
        Me.txtReserve.Location = New System.Drawing.Point(138, 98)
        Me.txtReserve.MaxLength = 25
        Me.txtReserve.Name = "txtReserve"
        Me.txtReserve.Size = New System.Drawing.Size(258, 20)
        Me.txtReserve.TabIndex = 10
        Me.txtReserve.Visible = False
        '
        'txtSch4
        '
        Me.txtSch4.Location = New System.Drawing.Point(174, 198)
        Me.txtSch4.MaxLength = 18
        Me.txtSch4.Name = "txtSch4"
        Me.txtSch4.Size = New System.Drawing.Size(146, 20)
        Me.txtSch4.TabIndex = 7
        '
        'lblStarNr
        '
        Me.lblStarNr.AutoSize = True
        Me.lblStarNr.Location = New System.Drawing.Point(19, 29)
        Me.lblStarNr.Name = "lblStarNr"
        Me.lblStarNr.Size = New System.Drawing.Size(66, 13)
        Me.lblStarNr.TabIndex = 10
        Me.lblStarNr.Text = "Startnummer"
        '
        'lblVerein
        '
        Me.lblVerein.AutoSize = True
        Me.lblVerein.Location = New System.Drawing.Point(135, 30)
        Me.lblVerein.Name = "lblVerein"
        Me.lblVerein.Size = New System.Drawing.Size(37, 13)
        Me.lblVerein.TabIndex = 11
        Me.lblVerein.Text = "Verein"
        '
        'lblKreis
        '
        Me.lblKreis.AutoSize = True
        Me.lblKreis.Location = New System.Drawing.Point(19, 82)
        Me.lblKreis.Name = "lblKreis"
        Me.lblKreis.Size = New System.Drawing.Size(72, 13)
        Me.lblKreis.TabIndex = 12
        Me.lblKreis.Text = "Kreisn/Nation"
        '
        'lblSch3
        '
        Me.lblSch3.AutoSize = True
        Me.lblSch3.Location = New System.Drawing.Point(19, 182)
        Me.lblSch3.Name = "lblSch3"
        Me.lblSch3.Size = New System.Drawing.Size(55, 13)
        Me.lblSch3.TabIndex = 13
        Me.lblSch3.Text = "Schütze 3"
        '
        'lblSch4
        '
        Me.lblSch4.AutoSize = True
        Me.lblSch4.Location = New System.Drawing.Point(197, 182)
        Me.lblSch4.Name = "lblSch4"
        Me.lblSch4.Size = New System.Drawing.Size(55, 13)
        Me.lblSch4.TabIndex = 14
        Me.lblSch4.Text = "Schütze 4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Schütze 1"
        '
        'lblsch2
        '
        Me.lblsch2.AutoSize = True
        Me.lblsch2.Location = New System.Drawing.Point(197, 130)
        Me.lblsch2.Name = "lblsch2"
        Me.lblsch2.Size = New System.Drawing.Size(55, 13)
        Me.lblsch2.TabIndex = 16
        Me.lblsch2.Text = "Schütze 2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(197, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "max. Länge Schützen = 18; Verein = 25"
        '
        'lblHinweis
        '
        Me.lblHinweis.AutoSize = True
        Me.lblHinweis.Location = New System.Drawing.Point(66, 9)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(254, 13)
        Me.lblHinweis.TabIndex = 18
        Me.lblHinweis.Text = "StartNr und Vereinsnamen müssen definiert werden. "
        '
        'cmbStartnr
        '
        Me.cmbStartnr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbStartnr.FormattingEnabled = True
        Me.cmbStartnr.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        Me.cmbStartnr.Location = New System.Drawing.Point(22, 45)
        Me.cmbStartnr.Name = "cmbStartnr"
        Me.cmbStartnr.Size = New System.Drawing.Size(55, 21)
        Me.cmbStartnr.TabIndex = 1
        Me.cmbStartnr.Text = "1"
        '
        'frmStarterbearbeiten
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(425, 277)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btnNeuerStarter)
        Me.Controls.Add(Me.cmbStartnr)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblsch2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSch4)
        Me.Controls.Add(Me.lblSch3)
        Me.Controls.Add(Me.lblKreis)
        Me.Controls.Add(Me.lblVerein)
        Me.Controls.Add(Me.lblStarNr)
        Me.Controls.Add(Me.txtSch4)
        Me.Controls.Add(Me.txtReserve)
        Me.Controls.Add(Me.txtVerein)
        Me.Controls.Add(Me.txtSch2)
        Me.Controls.Add(Me.txtSch1)
        Me.Controls.Add(Me.txtSch3)
        Me.Controls.Add(Me.txtKreis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStarterbearbeiten"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Starter bearbeiten"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_OK As Button
    Friend WithEvents btn_Cancel As Button
    Friend WithEvents txtKreis As TextBox
    Friend WithEvents txtSch3 As TextBox
    Friend WithEvents txtSch2 As TextBox
    Friend WithEvents txtVerein As TextBox
    Friend WithEvents txtReserve As TextBox
    Friend WithEvents txtSch4 As TextBox
    Friend WithEvents btnNeuerStarter As Button
    Friend WithEvents lblStarNr As Label
    Friend WithEvents lblVerein As Label
    Friend WithEvents lblKreis As Label
    Friend WithEvents lblSch3 As Label
    Friend WithEvents lblSch4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblsch2 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblHinweis As Label
    Friend WithEvents cmbStartnr As ComboBox
    Protected WithEvents txtSch1 As TextBox
End Class
