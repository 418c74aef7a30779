<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmListendruck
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListendruck))
        Me.BtnDruckAufStandarddrucker = New System.Windows.Forms.Button()
        Me.BtnAbbruch = New System.Windows.Forms.Button()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.SuspendLayout()
        '
        'BtnDruckAufStandarddrucker
        '
        Me.BtnDruckAufStandarddrucker.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDruckAufStandarddrucker.Location = New System.Drawing.Point(483, 12)
        Me.BtnDruckAufStandarddrucker.Name = "BtnDruckAufStandarddrucker"
        Me.BtnDruckAufStandarddrucker.Size = New System.Drawing.Size(80, 23)
        Me.BtnDruckAufStandarddrucker.TabIndex = 5
        Me.BtnDruckAufStandarddrucker.Text = "&Drucken..."
        Me.BtnDruckAufStandarddrucker.UseVisualStyleBackColor = True
        '
        'BtnAbbruch
        '
        Me.BtnAbbruch.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.BtnAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAbbruch.Location = New System.Drawing.Point(585, 12)
        Me.BtnAbbruch.Name = "BtnAbbruch"
        Me.BtnAbbruch.Size = New System.Drawing.Size(105, 23)
        Me.BtnAbbruch.TabIndex = 4
        Me.BtnAbbruch.Text = "&Abbruch, Ende"
        Me.BtnAbbruch.UseVisualStyleBackColor = True
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(12, 62)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(678, 529)
        Me.PrintPreviewControl1.TabIndex = 3
        '
        'frmListendruck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(702, 650)
        Me.Controls.Add(Me.BtnDruckAufStandarddrucker)
        Me.Controls.Add(Me.BtnAbbruch)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmListendruck"
        Me.Text = "Listendruck"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnDruckAufStandarddrucker As System.Windows.Forms.Button
    Friend WithEvents BtnAbbruch As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
End Class
